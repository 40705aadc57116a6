<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConvertSizeLimit
    Inherits FormSkinFramePop

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.radAuto = New VideoConverterUltimate.CustRadioButton()
        Me.radCustom = New VideoConverterUltimate.CustRadioButton()
        Me.LbSize = New VideoConverterUltimate.CustLabel()
        Me.TxtSize = New VideoConverterUltimate.RoundTextBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New VideoConverterUltimate.RoundButton()
        Me.btnCancel = New VideoConverterUltimate.RoundButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'radAuto
        '
        Me.radAuto.Location = New System.Drawing.Point(24, 40)
        Me.radAuto.Name = "radAuto"
        Me.radAuto.Size = New System.Drawing.Size(80, 20)
        Me.radAuto.TabIndex = 0
        Me.radAuto.Text = "Auto"
        '
        'radCustom
        '
        Me.radCustom.Location = New System.Drawing.Point(24, 68)
        Me.radCustom.Name = "radCustom"
        Me.radCustom.Size = New System.Drawing.Size(80, 20)
        Me.radCustom.TabIndex = 1
        Me.radCustom.Text = "Custom"
        '
        'LbSize
        '
        Me.LbSize.Location = New System.Drawing.Point(44, 100)
        Me.LbSize.Name = "LbSize"
        Me.LbSize.Size = New System.Drawing.Size(90, 20)
        Me.LbSize.TabIndex = 2
        Me.LbSize.Text = "Size (bytes)"
        '
        'TxtSize
        '
        Me.TxtSize.Location = New System.Drawing.Point(140, 98)
        Me.TxtSize.Name = "TxtSize"
        Me.TxtSize.Size = New System.Drawing.Size(150, 20)
        Me.TxtSize.TabIndex = 3
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(320, 39)
        Me.pnlBottom.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(130, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(224, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'FormConvertSizeLimit
        '
        Me.ClientSize = New System.Drawing.Size(320, 170)
        Me.Controls.Add(Me.radAuto)
        Me.Controls.Add(Me.radCustom)
        Me.Controls.Add(Me.LbSize)
        Me.Controls.Add(Me.TxtSize)
        Me.Controls.Add(Me.pnlBottom)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConvertSizeLimit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Video Size"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents radAuto As CustRadioButton
    Friend WithEvents radCustom As CustRadioButton
    Private WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As RoundButton
    Friend WithEvents btnCancel As RoundButton
    Friend WithEvents LbSize As CustLabel
    Friend WithEvents TxtSize As RoundTextBox
End Class
