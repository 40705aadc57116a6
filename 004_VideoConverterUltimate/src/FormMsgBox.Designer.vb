<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMsgBox
	Inherits FormSkinFramePop

	'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbMessage As CustLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FormMsgBox))
        lbMessage = New CustLabel
        pnlButtons = New CustPanel
        btnCancel = New VideoConverterUltimate.RoundButton
        btnOK = New VideoConverterUltimate.RoundButton
        picIcon = New PictureBox
        chkMsg = New CustCheckBox
        pnlButtons.SuspendLayout()
        SuspendLayout()
        '
        'lbMessage
        '
        resources.ApplyResources(lbMessage, "lbMessage")
        lbMessage.Name = "lbMessage"
        lbMessage.Singleline = False
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.White
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        resources.ApplyResources(pnlButtons, "pnlButtons")
        Me.pnlButtons.Name = "pnlButtons"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'picIcon
        '
        Me.picIcon.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        resources.ApplyResources(Me.picIcon, "picIcon")
        Me.picIcon.Name = "picIcon"
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picIcon.TabStop = False
        '
        'chkMsg
        '
        resources.ApplyResources(Me.chkMsg, "chkMsg")
        Me.chkMsg.AutoSize = True
        Me.chkMsg.BackColor = System.Drawing.Color.Transparent
        Me.chkMsg.ButtonImage1 = Global.VideoConverterUltimate.My.Resources.Resources.unchecked
        Me.chkMsg.ButtonImage2 = Global.VideoConverterUltimate.My.Resources.Resources.unchecked
        Me.chkMsg.ButtonImage3 = Global.VideoConverterUltimate.My.Resources.Resources.checked
        Me.chkMsg.ButtonImage4 = Global.VideoConverterUltimate.My.Resources.Resources.checked
        Me.chkMsg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMsg.Name = "chkMsg"
        Me.chkMsg.Spacing = 5
        Me.chkMsg.State = VideoConverterUltimate.CustCheckBox.enumState.StateUnchecked
        Me.chkMsg.TextColor = VideoConverterUltimate.SkinCommon.DefaultFontColor
        Me.chkMsg.TextMarginLeft = 20
        '
        'FormMsgBox
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = False
        Me.AutoSize = False
        Me.BodyPadding = New System.Windows.Forms.Padding(0)
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.Controls.Add(Me.chkMsg)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.lbMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HasBottomBar = False
        Me.HasCaption = System.Windows.Forms.CaptionStyles.Standard
        Me.HasStatusControls = True
        Me.HasTopBar = False
        Me.IsDrawGlass = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMsgBox"
        Me.ShadowBottom = 0
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As CustPanel
    Friend WithEvents btnCancel As RoundButton
    Friend WithEvents btnOK As RoundButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents chkMsg As CustCheckBox

End Class
