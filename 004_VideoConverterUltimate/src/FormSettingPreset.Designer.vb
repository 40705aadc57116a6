<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSettingPreset
    Inherits FormSkinFramePop

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbaudio = New VideoConverterUltimate.CustLabel()
        Me.pnlVideo = New VideoConverterUltimate.CustPanel()
        Me.CustLabel1 = New VideoConverterUltimate.CustLabel()
        Me.pnlQuality = New VideoConverterUltimate.CustPanel()
        Me.btnCustom = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnHigheQ = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnStandard = New VideoConverterUltimate.Controls.ImageButton()
        Me.lblVideoCodec = New VideoConverterUltimate.CustLabel()
        Me.lbResolution = New VideoConverterUltimate.CustLabel()
        Me.lbBitRate = New VideoConverterUltimate.CustLabel()
        Me.lbFrame = New VideoConverterUltimate.CustLabel()
        Me.lbSampleRate = New VideoConverterUltimate.CustLabel()
        Me.lbAudioBitRate = New VideoConverterUltimate.CustLabel()
        Me.lbChannel = New VideoConverterUltimate.CustLabel()
        Me.lbAudioEnc = New VideoConverterUltimate.CustLabel()
        Me.btnOK = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnCancel = New VideoConverterUltimate.Controls.ImageButton()
        Me.cmbVideoEnc = New VideoConverterUltimate.GImageComboBox()
        Me.cmbBitRate = New VideoConverterUltimate.GImageComboBox()
        Me.cmbResolution = New VideoConverterUltimate.GImageComboBox()
        Me.cmbFrame = New VideoConverterUltimate.GImageComboBox()
        Me.cmbAudioBitRate = New VideoConverterUltimate.GImageComboBox()
        Me.cmbChannel = New VideoConverterUltimate.GImageComboBox()
        Me.cmbSampleRate = New VideoConverterUltimate.GImageComboBox()
        Me.cmbAudioEnc = New VideoConverterUltimate.GImageComboBox()
        Me.ImageLine1 = New VideoConverterUltimate.ImageLine()
        Me.ImageLine2 = New VideoConverterUltimate.ImageLine()
        Me.Panel1.SuspendLayout()
        Me.pnlVideo.SuspendLayout()
        Me.pnlQuality.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ImageLine2)
        Me.Panel1.Controls.Add(Me.ImageLine1)
        Me.Panel1.Controls.Add(Me.lbaudio)
        Me.Panel1.Controls.Add(Me.pnlVideo)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.lbAudioEnc)
        Me.Panel1.Controls.Add(Me.cmbAudioEnc)
        Me.Panel1.Controls.Add(Me.lbChannel)
        Me.Panel1.Controls.Add(Me.cmbChannel)
        Me.Panel1.Controls.Add(Me.lbAudioBitRate)
        Me.Panel1.Controls.Add(Me.cmbAudioBitRate)
        Me.Panel1.Controls.Add(Me.lbSampleRate)
        Me.Panel1.Controls.Add(Me.cmbSampleRate)
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1, 5, 1, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(531, 332)
        Me.Panel1.TabIndex = 1
        '
        'lbaudio
        '
        Me.lbaudio.BackColor = System.Drawing.Color.Transparent
        Me.lbaudio.Location = New System.Drawing.Point(14, 150)
        Me.lbaudio.Name = "lbaudio"
        Me.lbaudio.SkinKeyName = "SettingPresetForm.audio"
        Me.lbaudio.Size = New System.Drawing.Size(150, 20)
        Me.lbaudio.TabIndex = 95
        Me.lbaudio.Text = "Audio Settings"
        '
        'pnlVideo
        '
        Me.pnlVideo.Controls.Add(Me.pnlQuality)
        Me.pnlVideo.Controls.Add(Me.CustLabel1)
        Me.pnlVideo.Controls.Add(Me.lblVideoCodec)
        Me.pnlVideo.Controls.Add(Me.cmbVideoEnc)
        Me.pnlVideo.Controls.Add(Me.lbBitRate)
        Me.pnlVideo.Controls.Add(Me.cmbBitRate)
        Me.pnlVideo.Controls.Add(Me.lbResolution)
        Me.pnlVideo.Controls.Add(Me.cmbResolution)
        Me.pnlVideo.Controls.Add(Me.lbFrame)
        Me.pnlVideo.Controls.Add(Me.cmbFrame)
        Me.pnlVideo.Location = New System.Drawing.Point(16, 11)
        Me.pnlVideo.Name = "pnlVideo"
        Me.pnlVideo.Size = New System.Drawing.Size(497, 131)
        Me.pnlVideo.TabIndex = 94
        '
        'CustLabel1
        '
        Me.CustLabel1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.CustLabel1.Location = New System.Drawing.Point(-2, 0)
        Me.CustLabel1.Name = "CustLabel1"
        Me.CustLabel1.SkinKeyName = "SettingPresetForm.videosettings"
        Me.CustLabel1.Size = New System.Drawing.Size(150, 20)
        Me.CustLabel1.TabIndex = 0
        Me.CustLabel1.Text = "Video Settings"
        '
        'pnlQuality
        '
        Me.pnlQuality.Controls.Add(Me.btnCustom)
        Me.pnlQuality.Controls.Add(Me.btnHigheQ)
        Me.pnlQuality.Controls.Add(Me.btnStandard)
        Me.pnlQuality.Location = New System.Drawing.Point(348, 66)
        Me.pnlQuality.Name = "pnlQuality"
        Me.pnlQuality.Size = New System.Drawing.Size(134, 58)
        Me.pnlQuality.TabIndex = 58
        '
        'btnCustom
        '
        Me.btnCustom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCustom.Location = New System.Drawing.Point(2, 41)
        Me.btnCustom.MaximumSize = New System.Drawing.Size(74, 15)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Normal_Image = Nothing
        Me.btnCustom.Size = New System.Drawing.Size(74, 15)
        Me.btnCustom.SkinKeyName = "SettingPresetForm.btnCustom"
        Me.btnCustom.StateAfterClicked = VideoConverterUltimate.Controls.ImageButtonState.NONE
        Me.btnCustom.TabIndex = 0
        '
        'btnHigheQ
        '
        Me.btnHigheQ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHigheQ.Location = New System.Drawing.Point(2, 2)
        Me.btnHigheQ.MaximumSize = New System.Drawing.Size(104, 15)
        Me.btnHigheQ.Name = "btnHigheQ"
        Me.btnHigheQ.Normal_Image = Nothing
        Me.btnHigheQ.Size = New System.Drawing.Size(110, 15)
        Me.btnHigheQ.SkinKeyName = "SettingPresetForm.btnHQuality"
        Me.btnHigheQ.StateAfterClicked = VideoConverterUltimate.Controls.ImageButtonState.NONE
        Me.btnHigheQ.TabIndex = 0
        '
        'btnStandard
        '
        Me.btnStandard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStandard.Location = New System.Drawing.Point(2, 21)
        Me.btnStandard.MaximumSize = New System.Drawing.Size(92, 15)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.Normal_Image = Nothing
        Me.btnStandard.Size = New System.Drawing.Size(107, 15)
        Me.btnStandard.SkinKeyName = "SettingPresetForm.btnStandardQ"
        Me.btnStandard.StateAfterClicked = VideoConverterUltimate.Controls.ImageButtonState.NONE
        Me.btnStandard.TabIndex = 0
        '
        'lblVideoCodec
        '
        Me.lblVideoCodec.BackColor = System.Drawing.Color.Transparent
        Me.lblVideoCodec.Location = New System.Drawing.Point(12, 32)
        Me.lblVideoCodec.Name = "lblVideoCodec"
        Me.lblVideoCodec.SkinKeyName = "SettingPresetForm.VideoCodec"
        Me.lblVideoCodec.Size = New System.Drawing.Size(125, 20)
        Me.lblVideoCodec.TabIndex = 62
        Me.lblVideoCodec.Text = "Video Encoder"
        '
        'lbResolution
        '
        Me.lbResolution.Location = New System.Drawing.Point(12, 74)
        Me.lbResolution.Name = "lbResolution"
        Me.lbResolution.SkinKeyName = "SettingPresetForm.Resolution"
        Me.lbResolution.Size = New System.Drawing.Size(125, 20)
        Me.lbResolution.TabIndex = 69
        Me.lbResolution.Text = "Resolution:"
        '
        'lbBitRate
        '
        Me.lbBitRate.Location = New System.Drawing.Point(12, 53)
        Me.lbBitRate.Name = "lbBitRate"
        Me.lbBitRate.SkinKeyName = "SettingPresetForm.BitRate"
        Me.lbBitRate.Size = New System.Drawing.Size(125, 20)
        Me.lbBitRate.TabIndex = 70
        Me.lbBitRate.Text = "Bitrate:"
        '
        'lbFrame
        '
        Me.lbFrame.Location = New System.Drawing.Point(12, 95)
        Me.lbFrame.Name = "lbFrame"
        Me.lbFrame.SkinKeyName = "SettingPresetForm.FrameRate"
        Me.lbFrame.Size = New System.Drawing.Size(125, 20)
        Me.lbFrame.TabIndex = 71
        Me.lbFrame.Text = "Frame rate:"
        '
        'lbSampleRate
        '
        Me.lbSampleRate.Location = New System.Drawing.Point(28, 240)
        Me.lbSampleRate.Name = "lbSampleRate"
        Me.lbSampleRate.SkinKeyName = "SettingPresetForm.SampleRate"
        Me.lbSampleRate.Size = New System.Drawing.Size(125, 20)
        Me.lbSampleRate.TabIndex = 75
        Me.lbSampleRate.Text = "Sample rate:"
        '
        'lbAudioBitRate
        '
        Me.lbAudioBitRate.Location = New System.Drawing.Point(28, 219)
        Me.lbAudioBitRate.Name = "lbAudioBitRate"
        Me.lbAudioBitRate.SkinKeyName = "SettingPresetForm.AudioBitRate"
        Me.lbAudioBitRate.Size = New System.Drawing.Size(125, 20)
        Me.lbAudioBitRate.TabIndex = 74
        Me.lbAudioBitRate.Text = "Bitrate:"
        '
        'lbChannel
        '
        Me.lbChannel.Location = New System.Drawing.Point(28, 198)
        Me.lbChannel.Name = "lbChannel"
        Me.lbChannel.SkinKeyName = "SettingPresetForm.Channel"
        Me.lbChannel.Size = New System.Drawing.Size(125, 20)
        Me.lbChannel.TabIndex = 73
        Me.lbChannel.Text = "Channel:"
        '
        'lbAudioEnc
        '
        Me.lbAudioEnc.Location = New System.Drawing.Point(28, 177)
        Me.lbAudioEnc.Name = "lbAudioEnc"
        Me.lbAudioEnc.SkinKeyName = "SettingPresetForm.AudioCodec"
        Me.lbAudioEnc.Size = New System.Drawing.Size(125, 20)
        Me.lbAudioEnc.TabIndex = 72
        Me.lbAudioEnc.Text = "Audio Encoder:"
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Location = New System.Drawing.Point(363, 298)
        Me.btnOK.MaximumSize = New System.Drawing.Size(62, 20)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Normal_Image = Nothing
        Me.btnOK.Size = New System.Drawing.Size(62, 20)
        Me.btnOK.SkinKeyName = "SettingPresetForm.btnOk"
        Me.btnOK.StateAfterClicked = VideoConverterUltimate.Controls.ImageButtonState.NONE
        Me.btnOK.TabIndex = 5
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Location = New System.Drawing.Point(450, 298)
        Me.btnCancel.MaximumSize = New System.Drawing.Size(62, 20)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Normal_Image = Nothing
        Me.btnCancel.Size = New System.Drawing.Size(62, 20)
        Me.btnCancel.SkinKeyName = "SettingPresetForm.btnCancel"
        Me.btnCancel.StateAfterClicked = VideoConverterUltimate.Controls.ImageButtonState.NONE
        Me.btnCancel.TabIndex = 5
        '
        'cmbVideoEnc
        '
        Me.cmbVideoEnc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbVideoEnc.DropDownHeight = 200
        Me.cmbVideoEnc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoEnc.ForeColor = System.Drawing.Color.Black
        Me.cmbVideoEnc.Location = New System.Drawing.Point(148, 32)
        Me.cmbVideoEnc.Name = "cmbVideoEnc"
        Me.cmbVideoEnc.SelectedIndex = -1
        Me.cmbVideoEnc.SelectedItem = Nothing
        Me.cmbVideoEnc.SelectedText = ""
        Me.cmbVideoEnc.Size = New System.Drawing.Size(107, 20)
        Me.cmbVideoEnc.TabIndex = 56
        '
        'cmbBitRate
        '
        Me.cmbBitRate.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBitRate.DropDownHeight = 200
        Me.cmbBitRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitRate.ForeColor = System.Drawing.Color.Black
        Me.cmbBitRate.Location = New System.Drawing.Point(148, 53)
        Me.cmbBitRate.Name = "cmbBitRate"
        Me.cmbBitRate.SelectedIndex = -1
        Me.cmbBitRate.SelectedItem = Nothing
        Me.cmbBitRate.SelectedText = ""
        Me.cmbBitRate.Size = New System.Drawing.Size(107, 20)
        Me.cmbBitRate.TabIndex = 57
        '
        'cmbResolution
        '
        Me.cmbResolution.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbResolution.DropDownHeight = 200
        Me.cmbResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResolution.ForeColor = System.Drawing.Color.Black
        Me.cmbResolution.Location = New System.Drawing.Point(148, 74)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.SelectedIndex = -1
        Me.cmbResolution.SelectedItem = Nothing
        Me.cmbResolution.SelectedText = ""
        Me.cmbResolution.Size = New System.Drawing.Size(107, 20)
        Me.cmbResolution.TabIndex = 58
        '
        'cmbFrame
        '
        Me.cmbFrame.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFrame.DropDownHeight = 200
        Me.cmbFrame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrame.ForeColor = System.Drawing.Color.Black
        Me.cmbFrame.Location = New System.Drawing.Point(148, 95)
        Me.cmbFrame.Name = "cmbFrame"
        Me.cmbFrame.SelectedIndex = -1
        Me.cmbFrame.SelectedItem = Nothing
        Me.cmbFrame.SelectedText = ""
        Me.cmbFrame.Size = New System.Drawing.Size(107, 20)
        Me.cmbFrame.TabIndex = 59
        '
        'cmbAudioBitRate
        '
        Me.cmbAudioBitRate.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbAudioBitRate.DropDownHeight = 200
        Me.cmbAudioBitRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioBitRate.ForeColor = System.Drawing.Color.Black
        Me.cmbAudioBitRate.Location = New System.Drawing.Point(164, 219)
        Me.cmbAudioBitRate.Name = "cmbAudioBitRate"
        Me.cmbAudioBitRate.SelectedIndex = -1
        Me.cmbAudioBitRate.SelectedItem = Nothing
        Me.cmbAudioBitRate.SelectedText = ""
        Me.cmbAudioBitRate.Size = New System.Drawing.Size(107, 20)
        Me.cmbAudioBitRate.TabIndex = 61
        '
        'cmbChannel
        '
        Me.cmbChannel.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbChannel.DropDownHeight = 200
        Me.cmbChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannel.ForeColor = System.Drawing.Color.Black
        Me.cmbChannel.Location = New System.Drawing.Point(164, 198)
        Me.cmbChannel.Name = "cmbChannel"
        Me.cmbChannel.SelectedIndex = -1
        Me.cmbChannel.SelectedItem = Nothing
        Me.cmbChannel.SelectedText = ""
        Me.cmbChannel.Size = New System.Drawing.Size(107, 20)
        Me.cmbChannel.TabIndex = 60
        '
        'cmbSampleRate
        '
        Me.cmbSampleRate.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSampleRate.DropDownHeight = 200
        Me.cmbSampleRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSampleRate.ForeColor = System.Drawing.Color.Black
        Me.cmbSampleRate.Location = New System.Drawing.Point(164, 240)
        Me.cmbSampleRate.Name = "cmbSampleRate"
        Me.cmbSampleRate.SelectedIndex = -1
        Me.cmbSampleRate.SelectedItem = Nothing
        Me.cmbSampleRate.SelectedText = ""
        Me.cmbSampleRate.Size = New System.Drawing.Size(107, 20)
        Me.cmbSampleRate.TabIndex = 62
        '
        'cmbAudioEnc
        '
        Me.cmbAudioEnc.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbAudioEnc.DropDownHeight = 200
        Me.cmbAudioEnc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioEnc.ForeColor = System.Drawing.Color.Black
        Me.cmbAudioEnc.Location = New System.Drawing.Point(164, 178)
        Me.cmbAudioEnc.Name = "cmbAudioEnc"
        Me.cmbAudioEnc.SelectedIndex = -1
        Me.cmbAudioEnc.SelectedItem = Nothing
        Me.cmbAudioEnc.SelectedText = ""
        Me.cmbAudioEnc.Size = New System.Drawing.Size(107, 20)
        Me.cmbAudioEnc.TabIndex = 63
        '
        'ImageLine1
        '
        Me.ImageLine1.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine1.DrawColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ImageLine1.Location = New System.Drawing.Point(2, 143)
        Me.ImageLine1.Name = "ImageLine1"
        Me.ImageLine1.Size = New System.Drawing.Size(527, 5)
        Me.ImageLine1.TabIndex = 97
        '
        'ImageLine2
        '
        Me.ImageLine2.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine2.DrawColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ImageLine2.Location = New System.Drawing.Point(2, 144)
        Me.ImageLine2.Name = "ImageLine2"
        Me.ImageLine2.Size = New System.Drawing.Size(527, 5)
        Me.ImageLine2.TabIndex = 98
        '
        'FormSettingPreset
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(532, 356)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormSettingPreset"
        Me.ShowIcon = False
        Me.Text = "FormPreset"
        Me.Panel1.ResumeLayout(False)
        Me.pnlVideo.ResumeLayout(False)
        Me.pnlQuality.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHigheQ As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnStandard As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnCustom As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lblVideoCodec As VideoConverterUltimate.CustLabel
    Friend WithEvents lbResolution As VideoConverterUltimate.CustLabel
    Friend WithEvents lbBitRate As VideoConverterUltimate.CustLabel
    Friend WithEvents lbFrame As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSampleRate As VideoConverterUltimate.CustLabel
    Friend WithEvents lbAudioBitRate As VideoConverterUltimate.CustLabel
    Friend WithEvents lbChannel As VideoConverterUltimate.CustLabel
    Friend WithEvents lbAudioEnc As VideoConverterUltimate.CustLabel
    Friend WithEvents btnOK As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnCancel As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents cmbVideoEnc As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbBitRate As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbResolution As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbFrame As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbAudioBitRate As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbChannel As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbSampleRate As VideoConverterUltimate.GImageComboBox
    Friend WithEvents cmbAudioEnc As VideoConverterUltimate.GImageComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbaudio As VideoConverterUltimate.CustLabel
    Friend WithEvents pnlVideo As VideoConverterUltimate.CustPanel
    Friend WithEvents CustLabel1 As VideoConverterUltimate.CustLabel
    Friend WithEvents pnlQuality As VideoConverterUltimate.CustPanel
    Friend WithEvents ImageLine1 As VideoConverterUltimate.ImageLine
    Friend WithEvents ImageLine2 As VideoConverterUltimate.ImageLine
End Class
