Imports VideoConverterUltimate.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.lbdownload = New System.Windows.Forms.Label()
        Me.lbConvert = New System.Windows.Forms.Label()
        Me.picOptLogo = New System.Windows.Forms.PictureBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlPages = New System.Windows.Forms.Panel()
        Me.btnOK = New VideoConverterUltimate.RoundButton()
        Me.btnCancel = New VideoConverterUltimate.RoundButton()
        Me.pnlLeft.SuspendLayout()
        DirectCast(Me.picOptLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlLeft.Controls.Add(Me.lbdownload)
        Me.pnlLeft.Controls.Add(Me.lbConvert)
        Me.pnlLeft.Controls.Add(Me.picOptLogo)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(150, 452)
        Me.pnlLeft.TabIndex = 0
        '
        'lbdownload
        '
        Me.lbdownload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbdownload.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lbdownload.Location = New System.Drawing.Point(32, 286)
        Me.lbdownload.Name = "lbdownload"
        Me.lbdownload.Size = New System.Drawing.Size(59, 17)
        Me.lbdownload.TabIndex = 2
        Me.lbdownload.Text = "下载"
        '
        'lbConvert
        '
        Me.lbConvert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbConvert.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lbConvert.Location = New System.Drawing.Point(32, 249)
        Me.lbConvert.Name = "lbConvert"
        Me.lbConvert.Size = New System.Drawing.Size(59, 17)
        Me.lbConvert.TabIndex = 1
        Me.lbConvert.Text = "转换"
        '
        'picOptLogo
        '
        Me.picOptLogo.BackColor = System.Drawing.Color.Transparent
        Me.picOptLogo.Location = New System.Drawing.Point(31, 44)
        Me.picOptLogo.Name = "picOptLogo"
        Me.picOptLogo.Size = New System.Drawing.Size(85, 85)
        Me.picOptLogo.TabIndex = 0
        Me.picOptLogo.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(150, 413)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(413, 39)
        Me.pnlBottom.TabIndex = 3
        '
        'pnlPages
        '
        Me.pnlPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPages.Location = New System.Drawing.Point(150, 0)
        Me.pnlPages.Name = "pnlPages"
        Me.pnlPages.Size = New System.Drawing.Size(413, 413)
        Me.pnlPages.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(256, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "确定"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(350, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "取消"
        '
        'FormSetting
        '
        Me.ClientSize = New System.Drawing.Size(563, 452)
        Me.Controls.Add(Me.pnlPages)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlLeft)
        Me.MaximizeBox = False
        Me.Name = "FormSetting"
        Me.Text = "选项"
        Me.Controls.SetChildIndex(Me.pnlLeft, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlPages, 0)
        Me.pnlLeft.ResumeLayout(False)
        DirectCast(Me.picOptLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlLeft As System.Windows.Forms.Panel
    Private WithEvents lbdownload As System.Windows.Forms.Label
    Private WithEvents lbConvert As System.Windows.Forms.Label
    Private WithEvents picOptLogo As System.Windows.Forms.PictureBox

    Private WithEvents pnlBottom As System.Windows.Forms.Panel

    Private WithEvents pnlPages As System.Windows.Forms.Panel
    Friend WithEvents btnOK As RoundButton
    Friend WithEvents btnCancel As RoundButton
End Class
