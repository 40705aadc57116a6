Imports VideoConverterUltimate.Controls.Custom
Imports VideoConverterUltimate.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEdit
    Inherits VideoConverterUltimate.FormSkinFramePop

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEdit))
        Me.btnCrop = New VideoConverterUltimate.TileButton()
        Me.btnRotate = New VideoConverterUltimate.TileButton()
        Me.btnEffect = New VideoConverterUltimate.TileButton()
        Me.btnWaterMark = New VideoConverterUltimate.TileButton()
        Me.btnSubtitle = New VideoConverterUltimate.TileButton()
        Me.pnlTop = New VideoConverterUltimate.CustPanel()
        Me.picPlayer = New VideoConverterUltimate.PicturePlayer()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tpCrop = New System.Windows.Forms.TabPage()
        Me.tbRotate = New System.Windows.Forms.TabPage()
        Me.pnlCrop = New VideoConverterUltimate.CustPanel()
        Me.chkCrop = New VideoConverterUltimate.Controls.ImageCheckBox()
        Me.lbSynchronize = New VideoConverterUltimate.CustLabel()
        Me.BtnAudio = New VideoConverterUltimate.TileButton()
        Me.tbEffect = New System.Windows.Forms.TabPage()
        Me.tbWaterMark = New System.Windows.Forms.TabPage()
        Me.tbSubtitle = New System.Windows.Forms.TabPage()
        Me.tbAudio = New System.Windows.Forms.TabPage()
        Me.pnlBottom = New VideoConverterUltimate.CustPanel()
        Me.btnRotateV180 = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnRotateH180 = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnR90 = New VideoConverterUltimate.Controls.ImageButton()
        Me.lbRotation = New VideoConverterUltimate.CustLabel()
        Me.btnL90 = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnCropReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.lbCropSize = New VideoConverterUltimate.CustLabel()
        Me.lbCropLocation = New VideoConverterUltimate.CustLabel()
        Me.CustLabel3 = New VideoConverterUltimate.CustLabel()
        Me.CustLabel2 = New VideoConverterUltimate.CustLabel()
        Me.udCropH = New VideoConverterUltimate.Controls.Custom.UpDownBoxLong()
        Me.udCropW = New VideoConverterUltimate.Controls.Custom.UpDownBoxLong()
        Me.udCropY = New VideoConverterUltimate.Controls.Custom.UpDownBoxLong()
        Me.udCropX = New VideoConverterUltimate.Controls.Custom.UpDownBoxLong()
        Me.btnCropOK = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnCropOkReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.lbAspectRatio = New VideoConverterUltimate.CustLabel()
        Me.udTimeDelaySynchronize = New VideoConverterUltimate.Controls.Custom.UpDownBoxTimeDelay()
        Me.cmbAspectRatio = New VideoConverterUltimate.RoundDropDownList()
        Me.pnlTabControl = New VideoConverterUltimate.CustPanel()
        Me.tbSpeed = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.lbSpeed = New VideoConverterUltimate.CustLabel()
        Me.tbContrast = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.tbBrightness = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.tbSaturation = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.lbSpeedV = New VideoConverterUltimate.CustLabel()
        Me.lbSaturation = New VideoConverterUltimate.CustLabel()
        Me.lbBrightness = New VideoConverterUltimate.CustLabel()
        Me.lbContrast = New VideoConverterUltimate.CustLabel()
        Me.lbSaturationV = New VideoConverterUltimate.CustLabel()
        Me.lbBrightnessV = New VideoConverterUltimate.CustLabel()
        Me.lbContrastV = New VideoConverterUltimate.CustLabel()
        Me.btneffectReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.lbVolumeV = New VideoConverterUltimate.CustLabel()
        Me.tbVolume = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.lbVolume = New VideoConverterUltimate.CustLabel()
        Me.btnAudioReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnRotateReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnWaterMarkReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnSubtitleReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnCancel = New VideoConverterUltimate.RoundButton()
        Me.btnOK = New VideoConverterUltimate.RoundButton()
        Me.pnlPlayer = New VideoConverterUltimate.CustPanel()
        Me.btnPlayerVolume = New VideoConverterUltimate.Controls.ImageVolumeButton()
        Me.tbProgressBar = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.btnPlay = New VideoConverterUltimate.Controls.ImageCheckBox()
        Me.btnPre = New VideoConverterUltimate.ImageButtonTran()
        Me.btnNext = New VideoConverterUltimate.ImageButtonTran()
        Me.lblTotalTime = New VideoConverterUltimate.CustLabel()
        Me.lbSubtitle = New VideoConverterUltimate.CustLabel()
        Me.txtSubtitle = New VideoConverterUltimate.GTextBox()
        Me.btnSubtitleFont = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnSubtitlePath = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnSubtitleCharset = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnSubtitleSearch = New VideoConverterUltimate.Controls.ImageButton()
        Me.lbSubTitlePV0 = New VideoConverterUltimate.CustLabel()
        Me.lbSubTitlePV = New VideoConverterUltimate.CustLabel()
        Me.lbSubtitleTV0 = New VideoConverterUltimate.CustLabel()
        Me.lbSubtitleTV = New VideoConverterUltimate.CustLabel()
        Me.tbSubtitleP = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.tbSubtitleT = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.lbSubtitlePos = New VideoConverterUltimate.CustLabel()
        Me.lbSubtitleT = New VideoConverterUltimate.CustLabel()
        Me.btnSubtitleTop = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnSubtitleMiddle = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnSubtitleBottom = New VideoConverterUltimate.Controls.ImageButton()
        Me.ImageLine1 = New VideoConverterUltimate.ImageLine()
        Me.ImageLine3 = New VideoConverterUltimate.ImageLine()
        Me.ImageLine2 = New VideoConverterUltimate.ImageLine()
        Me.ImageLine5 = New VideoConverterUltimate.ImageLine()
        Me.ImageLine4 = New VideoConverterUltimate.ImageLine()
        Me.cmbSubtitleStyle = New VideoConverterUltimate.ImageComboBoxSubtitleStyles()
        Me.ImageLine6 = New VideoConverterUltimate.ImageLine()
        Me.lbWaterMarkT = New VideoConverterUltimate.CustLabel()
        Me.lbWaterMarkTV0 = New VideoConverterUltimate.CustLabel()
        Me.lbWaterMarkTV = New VideoConverterUltimate.CustLabel()
        Me.tbWaterMarkT = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.btnWatermarkAddImage = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnWatermarkRemove = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnWatermarkAddText = New VideoConverterUltimate.Controls.ImageButton()
        Me.pnlWaterMark = New VideoConverterUltimate.CustPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.tpCrop.SuspendLayout()
        Me.pnlCrop.SuspendLayout()
        Me.pnlTabControl.SuspendLayout()
        Me.pnlPlayer.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCrop
        '
        resources.ApplyResources(Me.btnCrop, "btnCrop")
        Me.btnCrop.BackColor = System.Drawing.Color.Transparent
        Me.btnCrop.BadgeSize = 10.0!
        Me.btnCrop.BadgeValue = 0
        Me.btnCrop.Checked = True
        Me.btnCrop.Icon = Nothing
        Me.btnCrop.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_crop_normal
        Me.btnCrop.ImegChecked = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_crop_pressed
        Me.btnCrop.ImegDisable = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.crop
        Me.btnCrop.ImegHammer = Nothing
        Me.btnCrop.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_crop_pressed
        Me.btnCrop.Name = "btnCrop"
        Me.btnCrop.SelectColor = System.Drawing.Color.White
        Me.ToolTip1.SetToolTip(Me.btnCrop, resources.GetString("btnCrop.ToolTip"))
        '
        'btnRotate
        '
        resources.ApplyResources(Me.btnRotate, "btnRotate")
        Me.btnRotate.BackColor = System.Drawing.Color.Transparent
        Me.btnRotate.BadgeSize = 10.0!
        Me.btnRotate.BadgeValue = 0
        Me.btnRotate.Checked = True
        Me.btnRotate.Icon = Nothing
        Me.btnRotate.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_rotate_normal
        Me.btnRotate.ImegChecked = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_rotate_pressed
        Me.btnRotate.ImegDisable = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_disable
        Me.btnRotate.ImegHammer = Nothing
        Me.btnRotate.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_rotate_pressed
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.SelectColor = System.Drawing.Color.White
        Me.ToolTip1.SetToolTip(Me.btnRotate, resources.GetString("btnRotate.ToolTip"))
        '
        'btnEffect
        '
        resources.ApplyResources(Me.btnEffect, "btnEffect")
        Me.btnEffect.BackColor = System.Drawing.Color.Transparent
        Me.btnEffect.BadgeSize = 10.0!
        Me.btnEffect.BadgeValue = 0
        Me.btnEffect.Checked = True
        Me.btnEffect.Icon = Nothing
        Me.btnEffect.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_effect_normal
        Me.btnEffect.ImegChecked = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_effect_pressed
        Me.btnEffect.ImegDisable = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.effect
        Me.btnEffect.ImegHammer = Nothing
        Me.btnEffect.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_effect_pressed
        Me.btnEffect.Name = "btnEffect"
        Me.btnEffect.SelectColor = System.Drawing.Color.White
        Me.ToolTip1.SetToolTip(Me.btnEffect, resources.GetString("btnEffect.ToolTip"))
        '
        'btnWaterMark
        '
        resources.ApplyResources(Me.btnWaterMark, "btnWaterMark")
        Me.btnWaterMark.BackColor = System.Drawing.Color.Transparent
        Me.btnWaterMark.BadgeSize = 10.0!
        Me.btnWaterMark.BadgeValue = 0
        Me.btnWaterMark.Checked = True
        Me.btnWaterMark.Icon = Nothing
        Me.btnWaterMark.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_normal
        Me.btnWaterMark.ImegChecked = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_pressed
        Me.btnWaterMark.ImegDisable = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.water_mark
        Me.btnWaterMark.ImegHammer = Nothing
        Me.btnWaterMark.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_pressed
        Me.btnWaterMark.Name = "btnWaterMark"
        Me.btnWaterMark.SelectColor = System.Drawing.Color.White
        Me.ToolTip1.SetToolTip(Me.btnWaterMark, resources.GetString("btnWaterMark.ToolTip"))
        '
        'btnSubtitle
        '
        resources.ApplyResources(Me.btnSubtitle, "btnSubtitle")
        Me.btnSubtitle.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitle.BadgeSize = 10.0!
        Me.btnSubtitle.BadgeValue = 0
        Me.btnSubtitle.Checked = True
        Me.btnSubtitle.Icon = Nothing
        Me.btnSubtitle.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subtitle_normal
        Me.btnSubtitle.ImegChecked = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subtitle_pressed
        Me.btnSubtitle.ImegDisable = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.subtitle
        Me.btnSubtitle.ImegHammer = Nothing
        Me.btnSubtitle.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subtitle_pressed
        Me.btnSubtitle.Name = "btnSubtitle"
        Me.btnSubtitle.SelectColor = System.Drawing.Color.White
        Me.ToolTip1.SetToolTip(Me.btnSubtitle, resources.GetString("btnSubtitle.ToolTip"))
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.picPlayer)
        resources.ApplyResources(Me.pnlTop, "pnlTop")
        Me.pnlTop.Name = "pnlTop"
        '
        'picPlayer
        '
        resources.ApplyResources(Me.picPlayer, "picPlayer")
        Me.picPlayer.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.picPlayer.BackImage = Nothing
        Me.picPlayer.CurrentImage = Nothing
        Me.picPlayer.Name = "picPlayer"
        '
        'TabControl
        '
        Me.TabControl.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl.Controls.Add(Me.tpCrop)
        Me.TabControl.Controls.Add(Me.tbRotate)
        Me.TabControl.Controls.Add(Me.tbEffect)
        Me.TabControl.Controls.Add(Me.tbWaterMark)
        Me.TabControl.Controls.Add(Me.tbSubtitle)
        Me.TabControl.Controls.Add(Me.tbAudio)
        resources.ApplyResources(Me.TabControl, "TabControl")
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        '
        'tpCrop
        '
        Me.tpCrop.BackColor = System.Drawing.Color.White
        Me.tpCrop.Controls.Add(Me.pnlCrop)
        resources.ApplyResources(Me.tpCrop, "tpCrop")
        Me.tpCrop.Name = "tpCrop"
        '
        'tbRotate
        '
        Me.tbRotate.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tbRotate, "tbRotate")
        Me.tbRotate.Name = "tbRotate"
        Me.tbRotate.Controls.Add(Me.lbRotation)
        Me.tbRotate.Controls.Add(Me.btnL90)
        Me.tbRotate.Controls.Add(Me.btnR90)
        Me.tbRotate.Controls.Add(Me.btnRotateH180)
        Me.tbRotate.Controls.Add(Me.btnRotateV180)
        Me.tbRotate.Controls.Add(Me.btnRotateReset)
        '
        'pnlCrop
        '
        resources.ApplyResources(Me.pnlCrop, "pnlCrop")
        Me.pnlCrop.Controls.Add(Me.chkCrop)
        Me.pnlCrop.Controls.Add(Me.lbSynchronize)
        Me.pnlCrop.Controls.Add(Me.lbCropLocation)
        Me.pnlCrop.Controls.Add(Me.udCropX)
        Me.pnlCrop.Controls.Add(Me.udCropY)
        Me.pnlCrop.Controls.Add(Me.lbCropSize)
        Me.pnlCrop.Controls.Add(Me.udCropW)
        Me.pnlCrop.Controls.Add(Me.udCropH)
        Me.pnlCrop.Controls.Add(Me.btnCropReset)
        Me.pnlCrop.Name = "pnlCrop"
        '
        'chkCrop
        '
        Me.chkCrop.Checked = True
        resources.ApplyResources(Me.chkCrop, "chkCrop")
        Me.chkCrop.Id = Nothing
        Me.chkCrop.Name = "chkCrop"
        '
        'lbSynchronize
        '
        Me.lbSynchronize.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSynchronize, "lbSynchronize")
        Me.lbSynchronize.JAlignRight = 0
        Me.lbSynchronize.JAlignTop = 0
        Me.lbSynchronize.Name = "lbSynchronize"
        '
        'BtnAudio
        '
        resources.ApplyResources(Me.BtnAudio, "BtnAudio")
        Me.BtnAudio.BackColor = System.Drawing.Color.Transparent
        Me.BtnAudio.BadgeSize = 10.0!
        Me.BtnAudio.BadgeValue = 0
        Me.BtnAudio.Checked = True
        Me.BtnAudio.Icon = Nothing
        Me.BtnAudio.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_audio_normal
        Me.BtnAudio.ImegChecked = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_audio_pressed
        Me.BtnAudio.ImegDisable = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.audio_track
        Me.BtnAudio.ImegHammer = Nothing
        Me.BtnAudio.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_audio_pressed
        Me.BtnAudio.Name = "BtnAudio"
        Me.BtnAudio.SelectColor = System.Drawing.Color.White
        Me.ToolTip1.SetToolTip(Me.BtnAudio, resources.GetString("BtnAudio.ToolTip"))
        '
        'tbEffect
        '
        Me.tbEffect.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tbEffect, "tbEffect")
        Me.tbEffect.Name = "tbEffect"
        Me.tbEffect.Controls.Add(Me.lbSpeed)
        Me.tbEffect.Controls.Add(Me.tbSpeed)
        Me.tbEffect.Controls.Add(Me.lbBrightness)
        Me.tbEffect.Controls.Add(Me.tbBrightness)
        Me.tbEffect.Controls.Add(Me.lbContrast)
        Me.tbEffect.Controls.Add(Me.tbContrast)
        Me.tbEffect.Controls.Add(Me.lbSaturation)
        Me.tbEffect.Controls.Add(Me.tbSaturation)
        Me.tbEffect.Controls.Add(Me.btneffectReset)
        '
        'tbWaterMark
        '
        Me.tbWaterMark.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tbWaterMark, "tbWaterMark")
        Me.tbWaterMark.Name = "tbWaterMark"
        Me.tbWaterMark.Controls.Add(Me.btnWatermarkAddImage)
        Me.tbWaterMark.Controls.Add(Me.btnWatermarkAddText)
        Me.tbWaterMark.Controls.Add(Me.btnWatermarkRemove)
        Me.tbWaterMark.Controls.Add(Me.btnWaterMarkReset)
        Me.tbWaterMark.Controls.Add(Me.lbWaterMarkTV)
        Me.tbWaterMark.Controls.Add(Me.tbWaterMarkT)
        Me.tbWaterMark.Controls.Add(Me.pnlWaterMark)
        '
        'tbSubtitle
        '
        Me.tbSubtitle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tbSubtitle, "tbSubtitle")
        Me.tbSubtitle.Name = "tbSubtitle"
        Me.tbSubtitle.Controls.Add(Me.lbSubtitle)
        Me.tbSubtitle.Controls.Add(Me.txtSubtitle)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitlePath)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleSearch)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleCharset)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleFont)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleTop)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleMiddle)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleBottom)
        Me.tbSubtitle.Controls.Add(Me.cmbSubtitleStyle)
        Me.tbSubtitle.Controls.Add(Me.btnSubtitleReset)
        Me.tbSubtitle.Controls.Add(Me.lbSubTitlePV)
        Me.tbSubtitle.Controls.Add(Me.tbSubtitleP)
        Me.tbSubtitle.Controls.Add(Me.lbSubtitleTV)
        Me.tbSubtitle.Controls.Add(Me.tbSubtitleT)
        '
        'tbAudio
        '
        Me.tbAudio.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tbAudio, "tbAudio")
        Me.tbAudio.Name = "tbAudio"
        Me.tbAudio.Controls.Add(Me.lbVolume)
        Me.tbAudio.Controls.Add(Me.tbVolume)
        Me.tbAudio.Controls.Add(Me.btnAudioReset)
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pnlBottom, "pnlBottom")
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        '
        'btnRotateV180
        '
        resources.ApplyResources(Me.btnRotateV180, "btnRotateV180")
        Me.btnRotateV180.AdjustImage = True
        Me.btnRotateV180.BackColor = System.Drawing.Color.Transparent
        Me.btnRotateV180.Checked = False
        Me.btnRotateV180.ConfigKey = Nothing
        Me.btnRotateV180.ContainerControl = Nothing
        Me.btnRotateV180.Id = Nothing
        Me.btnRotateV180.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_H180
        Me.btnRotateV180.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_H180
        Me.btnRotateV180.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_H180_hover
        Me.btnRotateV180.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_H180_press
        Me.btnRotateV180.Name = "btnRotateV180"
        Me.btnRotateV180.TabStop = False
        '
        'btnRotateH180
        '
        resources.ApplyResources(Me.btnRotateH180, "btnRotateH180")
        Me.btnRotateH180.AdjustImage = True
        Me.btnRotateH180.BackColor = System.Drawing.Color.Transparent
        Me.btnRotateH180.Checked = False
        Me.btnRotateH180.ConfigKey = Nothing
        Me.btnRotateH180.ContainerControl = Nothing
        Me.btnRotateH180.Id = Nothing
        Me.btnRotateH180.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_V180
        Me.btnRotateH180.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_V180
        Me.btnRotateH180.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_V180_hover
        Me.btnRotateH180.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_V180_press
        Me.btnRotateH180.Name = "btnRotateH180"
        Me.btnRotateH180.TabStop = False
        '
        'btnR90
        '
        resources.ApplyResources(Me.btnR90, "btnR90")
        Me.btnR90.AdjustImage = True
        Me.btnR90.BackColor = System.Drawing.Color.Transparent
        Me.btnR90.Checked = False
        Me.btnR90.ConfigKey = Nothing
        Me.btnR90.ContainerControl = Nothing
        Me.btnR90.Id = Nothing
        Me.btnR90.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_R90
        Me.btnR90.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_R90
        Me.btnR90.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_R90_hover
        Me.btnR90.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_R90_press
        Me.btnR90.Name = "btnR90"
        Me.btnR90.TabStop = False
        '
        'lbRotation
        '
        Me.lbRotation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbRotation, "lbRotation")
        Me.lbRotation.JAlignRight = 0
        Me.lbRotation.JAlignTop = 0
        Me.lbRotation.Name = "lbRotation"
        '
        'btnL90
        '
        resources.ApplyResources(Me.btnL90, "btnL90")
        Me.btnL90.AdjustImage = True
        Me.btnL90.BackColor = System.Drawing.Color.Transparent
        Me.btnL90.Checked = False
        Me.btnL90.ConfigKey = Nothing
        Me.btnL90.ContainerControl = Nothing
        Me.btnL90.Id = Nothing
        Me.btnL90.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_L90
        Me.btnL90.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_L90
        Me.btnL90.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_L90_hover
        Me.btnL90.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Rotate_L90_press
        Me.btnL90.Name = "btnL90"
        Me.btnL90.TabStop = False
        '
        'btnCropReset
        '
        resources.ApplyResources(Me.btnCropReset, "btnCropReset")
        Me.btnCropReset.AdjustImage = True
        Me.btnCropReset.BackColor = System.Drawing.Color.Transparent
        Me.btnCropReset.Checked = False
        Me.btnCropReset.ConfigKey = Nothing
        Me.btnCropReset.ContainerControl = Nothing
        Me.btnCropReset.Id = Nothing
        Me.btnCropReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnCropReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnCropReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btnCropReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btnCropReset.Name = "btnCropReset"
        Me.btnCropReset.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnCropReset, resources.GetString("btnCropReset.ToolTip"))
        '
        'lbCropSize
        '
        Me.lbCropSize.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbCropSize, "lbCropSize")
        Me.lbCropSize.JAlignRight = 0
        Me.lbCropSize.JAlignTop = 0
        Me.lbCropSize.Name = "lbCropSize"
        '
        'lbCropLocation
        '
        Me.lbCropLocation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbCropLocation, "lbCropLocation")
        Me.lbCropLocation.JAlignRight = 0
        Me.lbCropLocation.JAlignTop = 0
        Me.lbCropLocation.Name = "lbCropLocation"
        '
        'CustLabel3
        '
        Me.CustLabel3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CustLabel3, "CustLabel3")
        Me.CustLabel3.JAlignRight = 0
        Me.CustLabel3.JAlignTop = 0
        Me.CustLabel3.Name = "CustLabel3"
        '
        'CustLabel2
        '
        Me.CustLabel2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CustLabel2, "CustLabel2")
        Me.CustLabel2.JAlignRight = 0
        Me.CustLabel2.JAlignTop = 0
        Me.CustLabel2.Name = "CustLabel2"
        '
        'udCropH
        '
        Me.udCropH.ContainerControl = Me.pnlCrop
        resources.ApplyResources(Me.udCropH, "udCropH")
        Me.udCropH.Name = "udCropH"
        Me.udCropH.Number = 0
        '
        'udCropW
        '
        Me.udCropW.ContainerControl = Me.pnlCrop
        resources.ApplyResources(Me.udCropW, "udCropW")
        Me.udCropW.Name = "udCropW"
        Me.udCropW.Number = 0
        '
        'udCropY
        '
        Me.udCropY.ContainerControl = Me.pnlCrop
        resources.ApplyResources(Me.udCropY, "udCropY")
        Me.udCropY.Name = "udCropY"
        Me.udCropY.Number = 0
        '
        'udCropX
        '
        Me.udCropX.ContainerControl = Me.pnlCrop
        resources.ApplyResources(Me.udCropX, "udCropX")
        Me.udCropX.Name = "udCropX"
        Me.udCropX.Number = 0
        '
        'btnCropOK
        '
        resources.ApplyResources(Me.btnCropOK, "btnCropOK")
        Me.btnCropOK.AdjustImage = True
        Me.btnCropOK.BackColor = System.Drawing.Color.Transparent
        Me.btnCropOK.Checked = True
        Me.btnCropOK.ConfigKey = Nothing
        Me.btnCropOK.ContainerControl = Nothing
        Me.btnCropOK.Id = Nothing
        Me.btnCropOK.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Artboard
        Me.btnCropOK.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_ratio_hokwith_normal
        Me.btnCropOK.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_ratio_hokwith_hover
        Me.btnCropOK.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_ratio_hokwith_show
        Me.btnCropOK.Name = "btnCropOK"
        '
        'btnCropOkReset
        '
        resources.ApplyResources(Me.btnCropOkReset, "btnCropOkReset")
        Me.btnCropOkReset.AdjustImage = True
        Me.btnCropOkReset.BackColor = System.Drawing.Color.Transparent
        Me.btnCropOkReset.Checked = False
        Me.btnCropOkReset.ConfigKey = Nothing
        Me.btnCropOkReset.ContainerControl = Nothing
        Me.btnCropOkReset.Id = Nothing
        Me.btnCropOkReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnCropOkReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnCropOkReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btnCropOkReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btnCropOkReset.Name = "btnCropOkReset"
        Me.btnCropOkReset.TabStop = False
        '
        'lbAspectRatio
        '
        Me.lbAspectRatio.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbAspectRatio, "lbAspectRatio")
        Me.lbAspectRatio.JAlignRight = 0
        Me.lbAspectRatio.JAlignTop = 0
        Me.lbAspectRatio.Name = "lbAspectRatio"
        '
        'udTimeDelaySynchronize
        '
        Me.udTimeDelaySynchronize.ContainerControl = Me.pnlCrop
        resources.ApplyResources(Me.udTimeDelaySynchronize, "udTimeDelaySynchronize")
        Me.udTimeDelaySynchronize.Name = "udTimeDelaySynchronize"
        '
        'cmbAspectRatio
        '
        resources.ApplyResources(Me.cmbAspectRatio, "cmbAspectRatio")
        Me.cmbAspectRatio.FormattingEnabled = True
        Me.cmbAspectRatio.Name = "cmbAspectRatio"
        '
        'pnlTabControl
        '
        Me.pnlTabControl.BackColor = System.Drawing.Color.White
        Me.pnlTabControl.Controls.Add(Me.TabControl)
        resources.ApplyResources(Me.pnlTabControl, "pnlTabControl")
        Me.pnlTabControl.Name = "pnlTabControl"
        '
        'tbSpeed
        '
        Me.tbSpeed.LargeChange = 1
        resources.ApplyResources(Me.tbSpeed, "tbSpeed")
        Me.tbSpeed.Maximum = 100
        Me.tbSpeed.Minimum = 0
        Me.tbSpeed.Name = "tbSpeed"
        Me.tbSpeed.SmallChange = 1
        Me.tbSpeed.TrackStyle = 3
        Me.tbSpeed.Value = 50
        '
        'lbSpeed
        '
        Me.lbSpeed.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSpeed, "lbSpeed")
        Me.lbSpeed.JAlignRight = 0
        Me.lbSpeed.JAlignTop = 0
        Me.lbSpeed.Name = "lbSpeed"
        '
        'tbContrast
        '
        Me.tbContrast.LargeChange = 1
        resources.ApplyResources(Me.tbContrast, "tbContrast")
        Me.tbContrast.Maximum = 100
        Me.tbContrast.Minimum = 0
        Me.tbContrast.Name = "tbContrast"
        Me.tbContrast.SmallChange = 1
        Me.tbContrast.TrackStyle = 3
        Me.tbContrast.Value = 50
        '
        'tbBrightness
        '
        Me.tbBrightness.LargeChange = 1
        resources.ApplyResources(Me.tbBrightness, "tbBrightness")
        Me.tbBrightness.Maximum = 100
        Me.tbBrightness.Minimum = 0
        Me.tbBrightness.Name = "tbBrightness"
        Me.tbBrightness.SmallChange = 1
        Me.tbBrightness.TrackStyle = 3
        Me.tbBrightness.Value = 50
        '
        'tbSaturation
        '
        Me.tbSaturation.LargeChange = 1
        resources.ApplyResources(Me.tbSaturation, "tbSaturation")
        Me.tbSaturation.Maximum = 100
        Me.tbSaturation.Minimum = 0
        Me.tbSaturation.Name = "tbSaturation"
        Me.tbSaturation.SmallChange = 1
        Me.tbSaturation.TrackStyle = 3
        Me.tbSaturation.Value = 50
        '
        'lbSpeedV
        '
        Me.lbSpeedV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSpeedV, "lbSpeedV")
        Me.lbSpeedV.JAlignRight = 0
        Me.lbSpeedV.JAlignTop = 0
        Me.lbSpeedV.Name = "lbSpeedV"
        '
        'lbSaturation
        '
        Me.lbSaturation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSaturation, "lbSaturation")
        Me.lbSaturation.JAlignRight = 0
        Me.lbSaturation.JAlignTop = 0
        Me.lbSaturation.Name = "lbSaturation"
        '
        'lbBrightness
        '
        Me.lbBrightness.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbBrightness, "lbBrightness")
        Me.lbBrightness.JAlignRight = 0
        Me.lbBrightness.JAlignTop = 0
        Me.lbBrightness.Name = "lbBrightness"
        '
        'lbContrast
        '
        Me.lbContrast.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbContrast, "lbContrast")
        Me.lbContrast.JAlignRight = 0
        Me.lbContrast.JAlignTop = 0
        Me.lbContrast.Name = "lbContrast"
        '
        'lbSaturationV
        '
        Me.lbSaturationV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSaturationV, "lbSaturationV")
        Me.lbSaturationV.JAlignRight = 0
        Me.lbSaturationV.JAlignTop = 0
        Me.lbSaturationV.Name = "lbSaturationV"
        '
        'lbBrightnessV
        '
        Me.lbBrightnessV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbBrightnessV, "lbBrightnessV")
        Me.lbBrightnessV.JAlignRight = 0
        Me.lbBrightnessV.JAlignTop = 0
        Me.lbBrightnessV.Name = "lbBrightnessV"
        '
        'lbContrastV
        '
        Me.lbContrastV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbContrastV, "lbContrastV")
        Me.lbContrastV.JAlignRight = 0
        Me.lbContrastV.JAlignTop = 0
        Me.lbContrastV.Name = "lbContrastV"
        '
        'btneffectReset
        '
        resources.ApplyResources(Me.btneffectReset, "btneffectReset")
        Me.btneffectReset.AdjustImage = True
        Me.btneffectReset.BackColor = System.Drawing.Color.Transparent
        Me.btneffectReset.Checked = False
        Me.btneffectReset.ConfigKey = Nothing
        Me.btneffectReset.ContainerControl = Nothing
        Me.btneffectReset.Id = Nothing
        Me.btneffectReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btneffectReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btneffectReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btneffectReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btneffectReset.Name = "btneffectReset"
        Me.btneffectReset.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btneffectReset, resources.GetString("btneffectReset.ToolTip"))
        '
        'lbVolumeV
        '
        Me.lbVolumeV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbVolumeV, "lbVolumeV")
        Me.lbVolumeV.JAlignRight = 0
        Me.lbVolumeV.JAlignTop = 0
        Me.lbVolumeV.Name = "lbVolumeV"
        '
        'tbVolume
        '
        Me.tbVolume.LargeChange = 1
        resources.ApplyResources(Me.tbVolume, "tbVolume")
        Me.tbVolume.Maximum = 100
        Me.tbVolume.Minimum = 0
        Me.tbVolume.Name = "tbVolume"
        Me.tbVolume.SmallChange = 1
        Me.tbVolume.TrackStyle = 3
        Me.tbVolume.Value = 50
        '
        'lbVolume
        '
        Me.lbVolume.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbVolume, "lbVolume")
        Me.lbVolume.JAlignRight = 0
        Me.lbVolume.JAlignTop = 0
        Me.lbVolume.Name = "lbVolume"
        '
        'btnAudioReset
        '
        resources.ApplyResources(Me.btnAudioReset, "btnAudioReset")
        Me.btnAudioReset.AdjustImage = True
        Me.btnAudioReset.BackColor = System.Drawing.Color.Transparent
        Me.btnAudioReset.Checked = False
        Me.btnAudioReset.ConfigKey = Nothing
        Me.btnAudioReset.ContainerControl = Nothing
        Me.btnAudioReset.Id = Nothing
        Me.btnAudioReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnAudioReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnAudioReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btnAudioReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btnAudioReset.Name = "btnAudioReset"
        Me.btnAudioReset.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnAudioReset, resources.GetString("btnAudioReset.ToolTip"))
        '
        'btnRotateReset
        '
        resources.ApplyResources(Me.btnRotateReset, "btnRotateReset")
        Me.btnRotateReset.AdjustImage = True
        Me.btnRotateReset.BackColor = System.Drawing.Color.Transparent
        Me.btnRotateReset.Checked = False
        Me.btnRotateReset.ConfigKey = Nothing
        Me.btnRotateReset.ContainerControl = Nothing
        Me.btnRotateReset.Id = Nothing
        Me.btnRotateReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnRotateReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnRotateReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btnRotateReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btnRotateReset.Name = "btnRotateReset"
        Me.btnRotateReset.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRotateReset, resources.GetString("btnRotateReset.ToolTip"))
        '
        'btnWaterMarkReset
        '
        resources.ApplyResources(Me.btnWaterMarkReset, "btnWaterMarkReset")
        Me.btnWaterMarkReset.AdjustImage = True
        Me.btnWaterMarkReset.BackColor = System.Drawing.Color.Transparent
        Me.btnWaterMarkReset.Checked = False
        Me.btnWaterMarkReset.ConfigKey = Nothing
        Me.btnWaterMarkReset.ContainerControl = Nothing
        Me.btnWaterMarkReset.Id = Nothing
        Me.btnWaterMarkReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnWaterMarkReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnWaterMarkReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btnWaterMarkReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btnWaterMarkReset.Name = "btnWaterMarkReset"
        Me.btnWaterMarkReset.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnWaterMarkReset, resources.GetString("btnWaterMarkReset.ToolTip"))
        '
        'btnSubtitleReset
        '
        resources.ApplyResources(Me.btnSubtitleReset, "btnSubtitleReset")
        Me.btnSubtitleReset.AdjustImage = True
        Me.btnSubtitleReset.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleReset.Checked = False
        Me.btnSubtitleReset.ConfigKey = Nothing
        Me.btnSubtitleReset.ContainerControl = Nothing
        Me.btnSubtitleReset.Id = Nothing
        Me.btnSubtitleReset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnSubtitleReset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset
        Me.btnSubtitleReset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_hover
        Me.btnSubtitleReset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Parameter_reset_press
        Me.btnSubtitleReset.Name = "btnSubtitleReset"
        Me.btnSubtitleReset.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnSubtitleReset, resources.GetString("btnSubtitleReset.ToolTip"))
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnCancel.FillColor = System.Drawing.Color.White
        Me.btnCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImgNormal = Nothing
        Me.btnCancel.MouseOverFillColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.btnCancel.MousePressFillColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnCancel.MousePressForeColor = System.Drawing.Color.White
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 26)
        Me.btnCancel.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BorderColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnOK.FillColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Image = Nothing
        Me.btnOK.ImgNormal = Nothing
        Me.btnOK.MouseOverFillColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnOK.MousePressFillColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnOK.MousePressForeColor = System.Drawing.Color.White
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 26)
        Me.btnOK.TabStop = False
        '
        'pnlPlayer
        '
        Me.pnlPlayer.BackColor = System.Drawing.Color.White
        Me.pnlPlayer.Controls.Add(Me.btnPlayerVolume)
        Me.pnlPlayer.Controls.Add(Me.tbProgressBar)
        Me.pnlPlayer.Controls.Add(Me.btnPlay)
        Me.pnlPlayer.Controls.Add(Me.btnPre)
        Me.pnlPlayer.Controls.Add(Me.btnNext)
        Me.pnlPlayer.Controls.Add(Me.lblTotalTime)
        resources.ApplyResources(Me.pnlPlayer, "pnlPlayer")
        Me.pnlPlayer.Name = "pnlPlayer"
        '
        'btnPlayerVolume
        '
        resources.ApplyResources(Me.btnPlayerVolume, "btnPlayerVolume")
        Me.btnPlayerVolume.AdjustImage = True
        Me.btnPlayerVolume.BackColor = System.Drawing.Color.Transparent
        Me.btnPlayerVolume.Checked = False
        Me.btnPlayerVolume.ConfigKey = Nothing
        Me.btnPlayerVolume.ContainerControl = Nothing
        Me.btnPlayerVolume.Id = Nothing
        Me.btnPlayerVolume.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Player_volume_show
        Me.btnPlayerVolume.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Player_volume_show
        Me.btnPlayerVolume.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Player_volume_hover
        Me.btnPlayerVolume.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Player_volume_press
        Me.btnPlayerVolume.Name = "btnPlayerVolume"
        Me.btnPlayerVolume.TabStop = False
        '
        'tbProgressBar
        '
        Me.tbProgressBar.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.tbProgressBar.CLargeChange = 10
        Me.tbProgressBar.CMaximum = 100
        Me.tbProgressBar.CMinimum = 0
        Me.tbProgressBar.CSmallChange = 1
        Me.tbProgressBar.CValue = 0
        Me.tbProgressBar.LargeChange = 1
        resources.ApplyResources(Me.tbProgressBar, "tbProgressBar")
        Me.tbProgressBar.Maximum = 100
        Me.tbProgressBar.Minimum = 0
        Me.tbProgressBar.Name = "tbProgressBar"
        Me.tbProgressBar.SmallChange = 1
        Me.tbProgressBar.TBThumbThickness = 4.0!
        Me.tbProgressBar.TBTickFrequency = 1
        Me.tbProgressBar.TrackStyle = 3
        Me.tbProgressBar.Value = 50
        '
        'btnPlay
        '
        resources.ApplyResources(Me.btnPlay, "btnPlay")
        Me.btnPlay.Id = Nothing
        Me.btnPlay.Name = "btnPlay"
        '
        'btnPre
        '
        Me.btnPre.BackColor = System.Drawing.Color.Transparent
        Me.btnPre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.btnPre.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_previous_pressed
        Me.btnPre.ImageDisabled = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_Previous_enable
        Me.btnPre.ImageEnabled = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_previous_enable
        Me.btnPre.ImageSelected = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_previous_press
        resources.ApplyResources(Me.btnPre, "btnPre")
        Me.btnPre.Name = "btnPre"
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.btnNext.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_next_pressed
        Me.btnNext.ImageDisabled = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_next_enable
        Me.btnNext.ImageEnabled = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_next_enable
        Me.btnNext.ImageSelected = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.player_next_press
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'lblTotalTime
        '
        Me.lblTotalTime.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTotalTime, "lblTotalTime")
        Me.lblTotalTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.lblTotalTime.JAlignRight = 0
        Me.lblTotalTime.JAlignTop = 0
        Me.lblTotalTime.Name = "lblTotalTime"
        '
        'lbSubtitle
        '
        Me.lbSubtitle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubtitle, "lbSubtitle")
        Me.lbSubtitle.JAlignRight = 0
        Me.lbSubtitle.JAlignTop = 0
        Me.lbSubtitle.Name = "lbSubtitle"
        '
        'txtSubtitle
        '
        resources.ApplyResources(Me.txtSubtitle, "txtSubtitle")
        Me.txtSubtitle.BorderColor = System.Drawing.Color.Silver
        Me.txtSubtitle.Multiline = True
        Me.txtSubtitle.Name = "txtSubtitle"
        '
        'btnSubtitleFont
        '
        resources.ApplyResources(Me.btnSubtitleFont, "btnSubtitleFont")
        Me.btnSubtitleFont.AdjustImage = True
        Me.btnSubtitleFont.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleFont.Checked = False
        Me.btnSubtitleFont.ConfigKey = Nothing
        Me.btnSubtitleFont.ContainerControl = Nothing
        Me.btnSubtitleFont.Id = Nothing
        Me.btnSubtitleFont.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_font
        Me.btnSubtitleFont.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_font
        Me.btnSubtitleFont.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_font_hover
        Me.btnSubtitleFont.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_font_press
        Me.btnSubtitleFont.Name = "btnSubtitleFont"
        Me.btnSubtitleFont.TabStop = False
        '
        'btnSubtitlePath
        '
        resources.ApplyResources(Me.btnSubtitlePath, "btnSubtitlePath")
        Me.btnSubtitlePath.AdjustImage = True
        Me.btnSubtitlePath.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitlePath.Checked = False
        Me.btnSubtitlePath.ConfigKey = Nothing
        Me.btnSubtitlePath.ContainerControl = Nothing
        Me.btnSubtitlePath.Id = Nothing
        Me.btnSubtitlePath.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_import
        Me.btnSubtitlePath.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_import
        Me.btnSubtitlePath.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_import_hover
        Me.btnSubtitlePath.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_import_press
        Me.btnSubtitlePath.Name = "btnSubtitlePath"
        Me.btnSubtitlePath.TabStop = False
        '
        'btnSubtitleCharset
        '
        resources.ApplyResources(Me.btnSubtitleCharset, "btnSubtitleCharset")
        Me.btnSubtitleCharset.AdjustImage = True
        Me.btnSubtitleCharset.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleCharset.Checked = False
        Me.btnSubtitleCharset.ConfigKey = Nothing
        Me.btnSubtitleCharset.ContainerControl = Nothing
        Me.btnSubtitleCharset.Id = Nothing
        Me.btnSubtitleCharset.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_charset
        Me.btnSubtitleCharset.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_charset
        Me.btnSubtitleCharset.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_charset_hover
        Me.btnSubtitleCharset.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_charset_press
        Me.btnSubtitleCharset.Name = "btnSubtitleCharset"
        Me.btnSubtitleCharset.TabStop = False
        '
        'btnSubtitleSearch
        '
        resources.ApplyResources(Me.btnSubtitleSearch, "btnSubtitleSearch")
        Me.btnSubtitleSearch.AdjustImage = True
        Me.btnSubtitleSearch.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleSearch.Checked = False
        Me.btnSubtitleSearch.ConfigKey = Nothing
        Me.btnSubtitleSearch.ContainerControl = Nothing
        Me.btnSubtitleSearch.Id = Nothing
        Me.btnSubtitleSearch.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_search
        Me.btnSubtitleSearch.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_search
        Me.btnSubtitleSearch.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_search_hover
        Me.btnSubtitleSearch.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Subtitle_search_press
        Me.btnSubtitleSearch.Name = "btnSubtitleSearch"
        Me.btnSubtitleSearch.TabStop = False
        '
        'lbSubTitlePV0
        '
        Me.lbSubTitlePV0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubTitlePV0, "lbSubTitlePV0")
        Me.lbSubTitlePV0.JAlignRight = 0
        Me.lbSubTitlePV0.JAlignTop = 0
        Me.lbSubTitlePV0.Name = "lbSubTitlePV0"
        '
        'lbSubTitlePV
        '
        Me.lbSubTitlePV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubTitlePV, "lbSubTitlePV")
        Me.lbSubTitlePV.JAlignRight = 0
        Me.lbSubTitlePV.JAlignTop = 0
        Me.lbSubTitlePV.Name = "lbSubTitlePV"
        '
        'lbSubtitleTV0
        '
        Me.lbSubtitleTV0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubtitleTV0, "lbSubtitleTV0")
        Me.lbSubtitleTV0.JAlignRight = 0
        Me.lbSubtitleTV0.JAlignTop = 0
        Me.lbSubtitleTV0.Name = "lbSubtitleTV0"
        '
        'lbSubtitleTV
        '
        Me.lbSubtitleTV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubtitleTV, "lbSubtitleTV")
        Me.lbSubtitleTV.JAlignRight = 0
        Me.lbSubtitleTV.JAlignTop = 0
        Me.lbSubtitleTV.Name = "lbSubtitleTV"
        '
        'tbSubtitleP
        '
        resources.ApplyResources(Me.tbSubtitleP, "tbSubtitleP")
        Me.tbSubtitleP.LargeChange = 1
        Me.tbSubtitleP.Maximum = 100
        Me.tbSubtitleP.Minimum = 0
        Me.tbSubtitleP.Name = "tbSubtitleP"
        Me.tbSubtitleP.SmallChange = 1
        Me.tbSubtitleP.TrackStyle = 3
        Me.tbSubtitleP.Value = 50
        '
        'tbSubtitleT
        '
        resources.ApplyResources(Me.tbSubtitleT, "tbSubtitleT")
        Me.tbSubtitleT.LargeChange = 1
        Me.tbSubtitleT.Maximum = 100
        Me.tbSubtitleT.Minimum = 0
        Me.tbSubtitleT.Name = "tbSubtitleT"
        Me.tbSubtitleT.SmallChange = 1
        Me.tbSubtitleT.TrackStyle = 3
        Me.tbSubtitleT.Value = 50
        '
        'lbSubtitlePos
        '
        Me.lbSubtitlePos.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubtitlePos, "lbSubtitlePos")
        Me.lbSubtitlePos.JAlignRight = 0
        Me.lbSubtitlePos.JAlignTop = 0
        Me.lbSubtitlePos.Name = "lbSubtitlePos"
        '
        'lbSubtitleT
        '
        Me.lbSubtitleT.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbSubtitleT, "lbSubtitleT")
        Me.lbSubtitleT.JAlignRight = 0
        Me.lbSubtitleT.JAlignTop = 0
        Me.lbSubtitleT.Name = "lbSubtitleT"
        '
        'btnSubtitleTop
        '
        resources.ApplyResources(Me.btnSubtitleTop, "btnSubtitleTop")
        Me.btnSubtitleTop.AdjustImage = True
        Me.btnSubtitleTop.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleTop.Checked = False
        Me.btnSubtitleTop.ConfigKey = Nothing
        Me.btnSubtitleTop.ContainerControl = Nothing
        Me.btnSubtitleTop.Id = Nothing
        Me.btnSubtitleTop.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_top
        Me.btnSubtitleTop.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_top
        Me.btnSubtitleTop.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_top_hover
        Me.btnSubtitleTop.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_top_press
        Me.btnSubtitleTop.Name = "btnSubtitleTop"
        Me.btnSubtitleTop.TabStop = False
        '
        'btnSubtitleMiddle
        '
        resources.ApplyResources(Me.btnSubtitleMiddle, "btnSubtitleMiddle")
        Me.btnSubtitleMiddle.AdjustImage = True
        Me.btnSubtitleMiddle.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleMiddle.Checked = False
        Me.btnSubtitleMiddle.ConfigKey = Nothing
        Me.btnSubtitleMiddle.ContainerControl = Nothing
        Me.btnSubtitleMiddle.Id = Nothing
        Me.btnSubtitleMiddle.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_middle
        Me.btnSubtitleMiddle.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_middle
        Me.btnSubtitleMiddle.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_middle_hover
        Me.btnSubtitleMiddle.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_middle_press
        Me.btnSubtitleMiddle.Name = "btnSubtitleMiddle"
        Me.btnSubtitleMiddle.TabStop = False
        '
        'btnSubtitleBottom
        '
        resources.ApplyResources(Me.btnSubtitleBottom, "btnSubtitleBottom")
        Me.btnSubtitleBottom.AdjustImage = True
        Me.btnSubtitleBottom.BackColor = System.Drawing.Color.Transparent
        Me.btnSubtitleBottom.Checked = False
        Me.btnSubtitleBottom.ConfigKey = Nothing
        Me.btnSubtitleBottom.ContainerControl = Nothing
        Me.btnSubtitleBottom.Id = Nothing
        Me.btnSubtitleBottom.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_down
        Me.btnSubtitleBottom.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_down
        Me.btnSubtitleBottom.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_down_hover
        Me.btnSubtitleBottom.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_subttle_down_press
        Me.btnSubtitleBottom.Name = "btnSubtitleBottom"
        Me.btnSubtitleBottom.TabStop = False
        '
        'ImageLine1
        '
        Me.ImageLine1.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine1.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.solid_line
        resources.ApplyResources(Me.ImageLine1, "ImageLine1")
        Me.ImageLine1.Name = "ImageLine1"
        '
        'ImageLine3
        '
        Me.ImageLine3.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine3.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.solid_line
        resources.ApplyResources(Me.ImageLine3, "ImageLine3")
        Me.ImageLine3.Name = "ImageLine3"
        '
        'ImageLine2
        '
        Me.ImageLine2.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine2.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.solid_line
        resources.ApplyResources(Me.ImageLine2, "ImageLine2")
        Me.ImageLine2.Name = "ImageLine2"
        '
        'ImageLine5
        '
        Me.ImageLine5.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine5.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.solid_line
        resources.ApplyResources(Me.ImageLine5, "ImageLine5")
        Me.ImageLine5.Name = "ImageLine5"
        '
        'ImageLine4
        '
        Me.ImageLine4.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine4.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.solid_line
        resources.ApplyResources(Me.ImageLine4, "ImageLine4")
        Me.ImageLine4.Name = "ImageLine4"
        '
        'cmbSubtitleStyle
        '
        Me.cmbSubtitleStyle.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.cmbSubtitleStyle, "cmbSubtitleStyle")
        Me.cmbSubtitleStyle.SelectedStyle = Nothing
        Me.cmbSubtitleStyle.Name = "cmbSubtitleStyle"
        Me.cmbSubtitleStyle.RealPBVisible = True
        '
        'ImageLine6
        '
        Me.ImageLine6.BackColor = System.Drawing.Color.Transparent
        Me.ImageLine6.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.solid_line
        resources.ApplyResources(Me.ImageLine6, "ImageLine6")
        Me.ImageLine6.Name = "ImageLine6"
        '
        'lbWaterMarkT
        '
        Me.lbWaterMarkT.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbWaterMarkT, "lbWaterMarkT")
        Me.lbWaterMarkT.JAlignRight = 0
        Me.lbWaterMarkT.JAlignTop = 0
        Me.lbWaterMarkT.Name = "lbWaterMarkT"
        '
        'lbWaterMarkTV0
        '
        Me.lbWaterMarkTV0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbWaterMarkTV0, "lbWaterMarkTV0")
        Me.lbWaterMarkTV0.JAlignRight = 0
        Me.lbWaterMarkTV0.JAlignTop = 0
        Me.lbWaterMarkTV0.Name = "lbWaterMarkTV0"
        '
        'lbWaterMarkTV
        '
        Me.lbWaterMarkTV.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbWaterMarkTV, "lbWaterMarkTV")
        Me.lbWaterMarkTV.JAlignRight = 0
        Me.lbWaterMarkTV.JAlignTop = 0
        Me.lbWaterMarkTV.Name = "lbWaterMarkTV"
        '
        'tbWaterMarkT
        '
        resources.ApplyResources(Me.tbWaterMarkT, "tbWaterMarkT")
        Me.tbWaterMarkT.LargeChange = 1
        Me.tbWaterMarkT.Maximum = 100
        Me.tbWaterMarkT.Minimum = 0
        Me.tbWaterMarkT.Name = "tbWaterMarkT"
        Me.tbWaterMarkT.SmallChange = 1
        Me.tbWaterMarkT.TrackStyle = 3
        Me.tbWaterMarkT.Value = 50
        '
        'btnWatermarkAddImage
        '
        resources.ApplyResources(Me.btnWatermarkAddImage, "btnWatermarkAddImage")
        Me.btnWatermarkAddImage.AdjustImage = True
        Me.btnWatermarkAddImage.BackColor = System.Drawing.Color.Transparent
        Me.btnWatermarkAddImage.Checked = False
        Me.btnWatermarkAddImage.ConfigKey = Nothing
        Me.btnWatermarkAddImage.ContainerControl = Nothing
        Me.btnWatermarkAddImage.Id = Nothing
        Me.btnWatermarkAddImage.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_image
        Me.btnWatermarkAddImage.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_image
        Me.btnWatermarkAddImage.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_image_hover
        Me.btnWatermarkAddImage.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_image_press
        Me.btnWatermarkAddImage.Name = "btnWatermarkAddImage"
        '
        'btnWatermarkRemove
        '
        resources.ApplyResources(Me.btnWatermarkRemove, "btnWatermarkRemove")
        Me.btnWatermarkRemove.AdjustImage = True
        Me.btnWatermarkRemove.BackColor = System.Drawing.Color.Transparent
        Me.btnWatermarkRemove.Checked = False
        Me.btnWatermarkRemove.ConfigKey = Nothing
        Me.btnWatermarkRemove.ContainerControl = Nothing
        Me.btnWatermarkRemove.Id = Nothing
        Me.btnWatermarkRemove.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_rmv
        Me.btnWatermarkRemove.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_rmv
        Me.btnWatermarkRemove.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_rmv_hover
        Me.btnWatermarkRemove.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_rmv_press
        Me.btnWatermarkRemove.Name = "btnWatermarkRemove"
        '
        'btnWatermarkAddText
        '
        resources.ApplyResources(Me.btnWatermarkAddText, "btnWatermarkAddText")
        Me.btnWatermarkAddText.AdjustImage = True
        Me.btnWatermarkAddText.BackColor = System.Drawing.Color.Transparent
        Me.btnWatermarkAddText.Checked = False
        Me.btnWatermarkAddText.ConfigKey = Nothing
        Me.btnWatermarkAddText.ContainerControl = Nothing
        Me.btnWatermarkAddText.Id = Nothing
        Me.btnWatermarkAddText.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_text
        Me.btnWatermarkAddText.Imeg = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_text
        Me.btnWatermarkAddText.ImegHover = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_text_hover
        Me.btnWatermarkAddText.ImegPress = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.pic_edit_watermark_add_text_press
        Me.btnWatermarkAddText.Name = "btnWatermarkAddText"
        '
        'pnlWaterMark
        '
        resources.ApplyResources(Me.pnlWaterMark, "pnlWaterMark")
        Me.pnlWaterMark.Name = "pnlWaterMark"
        '
        'FormEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlPlayer)
        Me.Controls.Add(Me.pnlTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormEdit"
        Me.pnlTop.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.tpCrop.ResumeLayout(False)
        Me.pnlCrop.ResumeLayout(False)
        Me.pnlTabControl.ResumeLayout(False)
        Me.pnlPlayer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCrop As VideoConverterUltimate.TileButton
    Friend WithEvents btnRotate As VideoConverterUltimate.TileButton
    Friend WithEvents btnEffect As VideoConverterUltimate.TileButton
    Friend WithEvents btnWaterMark As VideoConverterUltimate.TileButton
    Friend WithEvents btnSubtitle As VideoConverterUltimate.TileButton
    Friend WithEvents pnlTop As VideoConverterUltimate.CustPanel
    Friend WithEvents picPlayer As VideoConverterUltimate.PicturePlayer
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents tpCrop As System.Windows.Forms.TabPage
    Friend WithEvents tbRotate As System.Windows.Forms.TabPage
    Friend WithEvents pnlCrop As VideoConverterUltimate.CustPanel
    Friend WithEvents chkCrop As VideoConverterUltimate.Controls.ImageCheckBox
    Friend WithEvents lbSynchronize As VideoConverterUltimate.CustLabel
    Friend WithEvents BtnAudio As VideoConverterUltimate.TileButton
    Friend WithEvents tbEffect As System.Windows.Forms.TabPage
    Friend WithEvents tbWaterMark As System.Windows.Forms.TabPage
    Friend WithEvents tbSubtitle As System.Windows.Forms.TabPage
    Friend WithEvents tbAudio As System.Windows.Forms.TabPage
    Friend WithEvents pnlBottom As VideoConverterUltimate.CustPanel
    Friend WithEvents btnRotateV180 As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnRotateH180 As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnR90 As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lbRotation As VideoConverterUltimate.CustLabel
    Friend WithEvents btnL90 As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnCropReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lbCropSize As VideoConverterUltimate.CustLabel
    Friend WithEvents lbCropLocation As VideoConverterUltimate.CustLabel
    Friend WithEvents CustLabel3 As VideoConverterUltimate.CustLabel
    Friend WithEvents CustLabel2 As VideoConverterUltimate.CustLabel
    Friend WithEvents udCropH As VideoConverterUltimate.Controls.Custom.UpDownBoxLong
    Friend WithEvents udCropW As VideoConverterUltimate.Controls.Custom.UpDownBoxLong
    Friend WithEvents udCropY As VideoConverterUltimate.Controls.Custom.UpDownBoxLong
    Friend WithEvents udCropX As VideoConverterUltimate.Controls.Custom.UpDownBoxLong
    Friend WithEvents btnCropOK As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnCropOkReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lbAspectRatio As VideoConverterUltimate.CustLabel
    Friend WithEvents udTimeDelaySynchronize As VideoConverterUltimate.Controls.Custom.UpDownBoxTimeDelay
    Friend WithEvents cmbAspectRatio As VideoConverterUltimate.RoundDropDownList
    Friend WithEvents pnlTabControl As VideoConverterUltimate.CustPanel
    Friend WithEvents tbSpeed As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents lbSpeed As VideoConverterUltimate.CustLabel
    Friend WithEvents tbContrast As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents tbBrightness As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents tbSaturation As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents lbSpeedV As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSaturation As VideoConverterUltimate.CustLabel
    Friend WithEvents lbBrightness As VideoConverterUltimate.CustLabel
    Friend WithEvents lbContrast As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSaturationV As VideoConverterUltimate.CustLabel
    Friend WithEvents lbBrightnessV As VideoConverterUltimate.CustLabel
    Friend WithEvents lbContrastV As VideoConverterUltimate.CustLabel
    Friend WithEvents btneffectReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lbVolumeV As VideoConverterUltimate.CustLabel
    Friend WithEvents tbVolume As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents lbVolume As VideoConverterUltimate.CustLabel
    Friend WithEvents btnAudioReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnRotateReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnWaterMarkReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnSubtitleReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnCancel As VideoConverterUltimate.RoundButton
    Friend WithEvents btnOK As VideoConverterUltimate.RoundButton
    Friend WithEvents pnlPlayer As VideoConverterUltimate.CustPanel
    Friend WithEvents btnPlayerVolume As VideoConverterUltimate.Controls.ImageVolumeButton
    Friend WithEvents tbProgressBar As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents btnPlay As VideoConverterUltimate.Controls.ImageCheckBox
    Friend WithEvents btnPre As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents btnNext As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents lblTotalTime As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSubtitle As VideoConverterUltimate.CustLabel
    Friend WithEvents txtSubtitle As VideoConverterUltimate.GTextBox
    Friend WithEvents btnSubtitleFont As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnSubtitlePath As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnSubtitleCharset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnSubtitleSearch As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lbSubTitlePV0 As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSubTitlePV As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSubtitleTV0 As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSubtitleTV As VideoConverterUltimate.CustLabel
    Friend WithEvents tbSubtitleP As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents tbSubtitleT As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents lbSubtitlePos As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSubtitleT As VideoConverterUltimate.CustLabel
    Friend WithEvents btnSubtitleTop As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnSubtitleMiddle As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnSubtitleBottom As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents ImageLine1 As VideoConverterUltimate.ImageLine
    Friend WithEvents ImageLine3 As VideoConverterUltimate.ImageLine
    Friend WithEvents ImageLine2 As VideoConverterUltimate.ImageLine
    Friend WithEvents ImageLine5 As VideoConverterUltimate.ImageLine
    Friend WithEvents ImageLine4 As VideoConverterUltimate.ImageLine
    Friend WithEvents cmbSubtitleStyle As VideoConverterUltimate.ImageComboBoxSubtitleStyles
    Friend WithEvents ImageLine6 As VideoConverterUltimate.ImageLine
    Friend WithEvents lbWaterMarkT As VideoConverterUltimate.CustLabel
    Friend WithEvents lbWaterMarkTV0 As VideoConverterUltimate.CustLabel
    Friend WithEvents lbWaterMarkTV As VideoConverterUltimate.CustLabel
    Friend WithEvents tbWaterMarkT As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents btnWatermarkAddImage As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnWatermarkRemove As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnWatermarkAddText As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents pnlWaterMark As VideoConverterUltimate.CustPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
