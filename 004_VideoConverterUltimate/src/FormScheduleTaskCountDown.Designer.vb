<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormScheduleTaskCountDown
    Inherits FormSkinFramePop

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormScheduleTaskCountDown))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New VideoConverterUltimate.RoundButton()
        Me.btnCancel = New VideoConverterUltimate.RoundButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbDesc = New VideoConverterUltimate.LabelRtf()
        Me.imgicon = New System.Windows.Forms.PictureBox()
        Me.pnlBottom.SuspendLayout()
        CType(Me.imgicon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 86)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(552, 42)
        Me.pnlBottom.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.CircleColor = System.Drawing.Color.White
        Me.btnOK.DoNotReposition = False
        Me.btnOK.FighterColor = System.Drawing.Color.WhiteSmoke
        Me.btnOK.Location = New System.Drawing.Point(282, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 28)
        Me.btnOK.TabIndex = 2
        Me.btnOK.TextColor = System.Drawing.Color.White
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.CircleColor = System.Drawing.Color.White
        Me.btnCancel.DoNotReposition = False
        Me.btnCancel.FighterColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.Location = New System.Drawing.Point(184, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 28)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.TextColor = System.Drawing.Color.White
        '
        'Timer1
        '
        '
        'lbDesc
        '
        Me.lbDesc.BackColor = System.Drawing.Color.Transparent
        Me.lbDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbDesc.Location = New System.Drawing.Point(100, 11)
        Me.lbDesc.Name = "lbDesc"
        Me.lbDesc.ReadOnly = True
        Me.lbDesc.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.lbDesc.Size = New System.Drawing.Size(383, 89)
        Me.lbDesc.TabIndex = 1
        Me.lbDesc.Text = ""
        '
        'imgicon
        '
        Me.imgicon.Location = New System.Drawing.Point(20, 32)
        Me.imgicon.Name = "imgicon"
        Me.imgicon.Size = New System.Drawing.Size(48, 48)
        Me.imgicon.TabIndex = 0
        Me.imgicon.TabStop = False
        '
        'FormScheduleTaskCountDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 128)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.imgicon)
        Me.Controls.Add(Me.lbDesc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormScheduleTaskCountDown"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormScheduleTaskCountDown"
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.imgicon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As VideoConverterUltimate.RoundButton
    Friend WithEvents btnCancel As VideoConverterUltimate.RoundButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbDesc As VideoConverterUltimate.LabelRtf
    Friend WithEvents imgicon As System.Windows.Forms.PictureBox
End Class
