' Edits one conversion task's crop, rotation, speed and picture effects, volume, watermarks and
' subtitle, with a preview player beside the controls. The constructor snapshots the task's
' EditConfig, watermark clones and subtitle, and the controls then write straight into ConvertTask
' as they change. OK runs Save and keeps the edits; any other close puts the snapshots back in
' OnFormClosing. Watermarks pass through a SyncBindingSource over ConvertTask.CustomWatermarks,
' whose events rebuild the thumbnails, the transparency slider and the preview, while every
' subtitle control ends in txtSubtitle_TextChanged, which rebuilds the SubtitleInfo from all of
' them. Setup runs in three steps: the constructor builds the player, watermark and subtitle
' parts, OnLoad picks the tab, and OnShown binds the rotate, effect and volume controls and loads
' the preview.
Imports System.ComponentModel
Imports Apowersoft.Media.FFMpeg
Imports PublicUntility.Helper
Imports VideoConverterUltimate.Language
Imports VideoConverterUltimate.SkinClass
Imports VideoConverterUltimate.MediaPlayer

Public Class FormEdit

#Region " Member"

    ''' <summary>
    ''' Sample watermarks, one per name in Watermark.TextWatermarkStyles; the array holds four, and
    ''' the constructor's loop fills one slot per name, so the style list must not hold more than
    ''' four names.
    ''' </summary>
    Private ReadOnly originWatermarks() As Watermark

    Private suppressTrimUpDownValueChanged As Boolean

    Private isCrop As Boolean

    ''' <summary>
    ''' Guard for LoadCrop: once True, later LoadCrop calls return at once until btnCropOK_Click
    ''' sets it back to False.
    ''' </summary>
    Private isCropOriginal As Boolean

    ''' <summary>
    ''' Thumbnail panel built by LoadWatermark; the Remove button does nothing while it is Nothing.
    ''' </summary>
    Private panelListWatermark As ListWatermarkStyle.ImageFlowLayoutPanelStartPage

    Public formBindingSource As BindingSource

    ''' <summary>
    ''' Lists the task's watermarks; its CurrentChanged, ListChanged and PositionChanged events keep
    ''' the thumbnails, the transparency slider and the preview in step with the chosen watermark.
    ''' </summary>
    Private formEditorWatermarkBindingSource As SyncBindingSource

    ''' <summary>
    ''' Exactly one of these three is True after SubtitleBtnsChecked gets "Top", "Middle" or
    ''' "Bottom"; GetTaskSubtitleInfo turns them into alignment 6, 10 or 2.
    ''' </summary>
    Private SubtitleBtnTopChecked As Boolean

    Private SubtitleBtnMiddleChecked As Boolean

    Private SubtitleBtnBottomChecked As Boolean

    ''' <summary>
    ''' The task's edits as they were when the form opened; Cancel puts them back.
    ''' </summary>
    Private ReadOnly originEditConfig As EditConfig

    ''' <summary>
    ''' Copies of the task's watermarks, and its subtitle, as they were when the form opened.
    ''' </summary>
    Private ReadOnly originCustomWatermarks As List(Of Watermark)

    ''' <summary>
    ''' Held by reference; the form only ever replaces ConvertTask.Subtitle with a new SubtitleInfo
    ''' and never changes the old one, so this still holds the subtitle the task opened with.
    ''' </summary>
    Private ReadOnly originSubtitle As SubtitleInfo

#End Region

#Region " Property"

    ''' <summary>
    ''' The task being edited; the controls write into it directly, not into a copy.
    ''' </summary>
    Public Property ConvertTask As TaskItem

    Private Property EditTask As Apowersoft.Media.FFMpeg.ConvertTask

    ''' <summary>
    ''' Tag of the page to show, such as "Crop", "Rota" or "WaterMark"; OnLoad takes it from the
    ''' task's EditTabSelectKey.
    ''' </summary>
    Public Property TabPageSelected As String

    Private ReadOnly Property OutProfile As ProfileManager.Profile
        Get
            Return ConvertTask.Chapter.Converter.OutProfile
        End Get
    End Property

#End Region

#Region " Constructor"

    Public Sub New(editTask_ As TaskItem)
        ' With no task nothing is set up, not even the designer's controls.
        If editTask_ Is Nothing Then
            Return
        End If

        ConvertTask = editTask_
        ' The snapshots are taken before InitializeComponent, because designer values already fire
        ' handlers, such as chkCrop_CheckedChanged, that write into the task.
        originEditConfig = ConvertTask.EditConfig.CloneSelf()
        ' Each watermark is cloned, so later edits to the live items do not reach the snapshot
        ' that Cancel restores.
        originCustomWatermarks = ConvertTask.CustomWatermarks.Select(Function(mark) mark.CloneSelf()).ToList()
        originSubtitle = ConvertTask.Subtitle

        InitializeComponent()

        UpdateLanguage()

        ' Set as soon as the form opens; closing by Cancel does not clear it.
        ConvertTask.Override_Profile = True

        formBindingSource = New BindingSource

        isCrop = ConvertTask.EditConfig.Crop.IsCrop
        If ConvertTask.EditConfig.Crop IsNot Nothing Then
            ' The task gets its own Crop object, apart from the one it held before.
            ConvertTask.EditConfig.Crop = ConvertTask.EditConfig.Crop.CloneSelf()
        End If
        ' The designer's check of chkCrop started a crop of the whole frame; a crop the task had stays.
        If originEditConfig.Crop.IsCrop Then
            ' These are set through Value, not SetValueNoChanged, so udCrop_ValueChanged rebuilds
            ' the task's crop from the four boxes.
            udCropX.Value = originEditConfig.Crop.X
            udCropY.Value = originEditConfig.Crop.Y
            udCropW.Value = originEditConfig.Crop.Width
            udCropH.Value = originEditConfig.Crop.Height
        End If

        'watermark example
        originWatermarks = New Watermark() {New Watermark, New Watermark, New Watermark, New Watermark}
        Dim i As Integer
        For Each name As String In Watermark.TextWatermarkStyles
            originWatermarks(i).TextWatermarkStyleName = name
            originWatermarks(i).Text = ""
            originWatermarks(i).TextColor = If(name = "None", Color.Transparent, Color.Black)
            i += 1
        Next

        formEditorWatermarkBindingSource = New SyncBindingSource

        ' The preview player, then the watermark and subtitle tabs as the task has them.
        PlayerService.Register(New PlayerComponents(picPlayer) With {.ChkStart = btnPlay, .BtnPrev = btnPre, .BtnNext = btnNext, .TrackProgress = tbProgressBar, .lblTotalTime = lblTotalTime})
        LoadWatermark()
        LoadSubtitle()

        AddHandler btnRotateReset.Click, AddressOf btnRotateReset_Click
        AddHandler btneffectReset.Click, AddressOf btneffectReset_Click
        AddHandler btnAudioReset.Click, AddressOf btnAudioReset_Click
        AddHandler btnSubtitleReset.Click, AddressOf btnSubtitleReset_Click
        ' The sliders are wired only now, so the designer's initial values do not overwrite the task's.
        AddHandler tbSpeed.ValueChanged, AddressOf tbEffect_ValueChanged
        AddHandler tbBrightness.ValueChanged, AddressOf tbEffect_ValueChanged
        AddHandler tbContrast.ValueChanged, AddressOf tbEffect_ValueChanged
        AddHandler tbSaturation.ValueChanged, AddressOf tbEffect_ValueChanged
        AddHandler tbVolume.ValueChanged, AddressOf tbVolume_ValueChanged

    End Sub

#End Region

#Region " Bindings"

    ''' <summary>
    ''' Sets the rotate buttons from the task's rotation and fills the effect and volume sliders;
    ''' OnShown calls it after the constructor has wired the slider handlers.
    ''' </summary>
    Private Sub BindingControlData()
        ' This reads EditConfig.Rotation, which the rotate buttons write.
        Select Case ConvertTask.EditConfig.Rotation.RotateStyle
            Case EnumVideoFilter.Rotate180
                btnRotateH180.Checked = True
            Case EnumVideoFilter.RotateMode1
                btnRotateV180.Checked = True
            Case EnumVideoFilter.RotateMode2
                btnRotateH180.Checked = True
                btnRotateV180.Checked = True
            Case EnumVideoFilter.RotateMode3
                btnR90.Checked = True
            Case EnumVideoFilter.RotateMode4

            ' Only the flips are cleared here; btnR90 keeps its designer state.
            Case Else
                btnRotateH180.Checked = False
                btnRotateV180.Checked = False
        End Select
        LoadEffect()
        LoadAudio()
    End Sub

#End Region

#Region " Load"

    ''' <summary>
    ''' Gives each tab button its normal, checked, disabled and hover images, and the player volume
    ''' button its images.
    ''' </summary>
    Private Sub LoadSkins()
        BtnAudio.Imeg = My.Resources.pic_edit_audio_normal
        BtnAudio.ImegChecked = My.Resources.pic_edit_audio_pressed
        BtnAudio.ImegDisable = My.Resources.audio_track
        BtnAudio.ImegHammer = Nothing
        BtnAudio.ImegHover = My.Resources.pic_edit_audio_pressed

        btnCrop.Imeg = My.Resources.pic_edit_crop_normal
        btnCrop.ImegChecked = My.Resources.pic_edit_crop_pressed
        btnCrop.ImegDisable = My.Resources.crop
        btnCrop.ImegHammer = Nothing
        btnCrop.ImegHover = My.Resources.pic_edit_crop_pressed

        btnEffect.Imeg = My.Resources.pic_edit_effect_normal
        btnEffect.ImegChecked = My.Resources.pic_edit_effect_pressed
        btnEffect.ImegDisable = My.Resources.effect
        btnEffect.ImegHammer = Nothing
        btnEffect.ImegHover = My.Resources.pic_edit_effect_pressed

        btnRotate.Imeg = My.Resources.pic_edit_rotate_normal
        btnRotate.ImegChecked = My.Resources.pic_edit_rotate_pressed

        btnRotate.ImegDisable = My.Resources.Rotate_disable
        btnRotate.ImegHammer = Nothing
        btnRotate.ImegHover = My.Resources.pic_edit_rotate_pressed

        btnSubtitle.Imeg = My.Resources.pic_edit_subtitle_normal
        btnSubtitle.ImegChecked = My.Resources.pic_edit_subtitle_pressed
        btnSubtitle.ImegDisable = My.Resources.subtitle
        btnSubtitle.ImegHammer = Nothing
        btnSubtitle.ImegHover = My.Resources.pic_edit_subtitle_pressed

        btnWaterMark.Imeg = My.Resources.pic_edit_watermark_normal
        btnWaterMark.ImegChecked = My.Resources.pic_edit_watermark_pressed
        btnWaterMark.ImegDisable = My.Resources.water_mark
        btnWaterMark.ImegHammer = Nothing
        btnWaterMark.ImegHover = My.Resources.pic_edit_watermark_pressed

        btnPlayerVolume.ConfigKey = "SoundEnable"
        btnPlayerVolume.ImegHover = My.Resources.player_volume_disable
        btnPlayerVolume.ImegPress = My.Resources.player_volume_press
        btnPlayerVolume.Imeg = My.Resources.player_volume_normal
    End Sub

    ''' <summary>
    ''' Called from the constructor and again from OnLoad, so labels and tab buttons show the
    ''' current language's text from R.
    ''' </summary>
    Private Sub UpdateLanguage()
        lbBrightness.Text = R.Brightness
        lbContrast.Text = R.Contrast
        lbCropLocation.Text = R.Position
        lbCropSize.Text = R.Size
        lbSaturation.Text = R.Saturation
        lbSpeed.Text = R.Speed
        lbVolume.Text = R.Volume

        lbWaterMarkTV.Text = R.Transparency
        lbWaterMarkT.Text = R.Transparency
        lbWaterMarkTV0.Text = R.Transparency

        lbSubTitlePV.Text = R.Position
        lbSubTitlePV0.Text = R.Position
        lbSubtitleT.Text = R.Position
        lbSubtitleTV.Text = R.Transparency
        lbSubtitleTV0.Text = R.Transparency

        btnCrop.Text = R.Crop
        btnRotate.Text = R.EncodeRotate
        btnSubtitle.Text = R.Subtitle
        btnWaterMark.Text = R.WaterMark


    End Sub

    ''' <summary>
    ''' ShowTabPage needs TabPageSelected, so it is taken from the task just before it is used.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        UpdateLanguage()
        LoadSkins()

        TabPageSelected = ConvertTask.EditTabSelectKey


        ShowTabPage(Me, Nothing)

        FitToScreen()
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)

        ' For each of the task's watermarks a clone is passed to AddToList and the watermark's
        ' temp files are removed, before the controls are bound and the preview loads.
        ConvertTask.CustomWatermarks.ForEach(Sub(i As Watermark)
                                                 i.CloneSelf.AddToList()
                                                 i.RemoveTempFiles()
                                             End Sub)

        BindingControlData()

        ' The preview loads the task only now, once the form is on screen.
        participant_Operate(Me, New EventPlayerOperateTask(PlayerCmd.Load, ConvertTask))

        MyBase.OnShown(e)
    End Sub

#End Region

#Region " Save"

    ''' <summary>
    ''' Called only from OK: it marks the task as edited, clears its start and end durations,
    ''' processed time and progress, and deletes its temp files.
    ''' </summary>
    Private Sub Save()

        ConvertTask.EditTag = True

        ConvertTask.DurationEnd = 0

        ConvertTask.DurationStart = 0

        ConvertTask.HasProcessedMiniute = 0

        ConvertTask.DeleteTempFiles()

        ConvertTask.Progress = 0
    End Sub

#End Region

#Region " Btns"

    ''' <summary>
    ''' 当改变Tab的时候，显示的Page也要跟着变
    ''' </summary>
    Private Sub btnTabs_Selected(tag As String)
        ' The page order differs from the button order: WaterMark is page 3 and Subtitle is page
        ' 4. An unknown tag leaves index 0, the Crop page.
        TabPageSelected = tag
        Dim index As Integer = 0
        If tag = "Crop" Then
            index = 0
        ElseIf tag = "Rota" Then
            index = 1
        ElseIf tag = "Effect" Then
            index = 2
        ElseIf tag = "Subtitle" Then
            index = 4
        ElseIf tag = "WaterMark" Then
            index = 3
        ElseIf tag = "AudioTrack" Then
            index = 5
        End If

        TabControl.SelectTab(index)
    End Sub

    Public Sub ShowTabPage(sender As Object, e As EventArgs)
        ' Unlike btnTabs_Selected, an unknown or empty tag leaves the current page as it is.
        Select Case TabPageSelected
            Case "Crop"
                TabControl.SelectTab(0)
            Case "Rota"
                TabControl.SelectTab(1)
            Case "Effect"
                TabControl.SelectTab(2)
            Case "Subtitle"
                TabControl.SelectTab(4)
            Case "WaterMark"
                TabControl.SelectTab(3)
            Case "AudioTrack"
                TabControl.SelectTab(5)
        End Select
    End Sub

#End Region

#Region "Player"

    ''' <summary>
    ''' The player shows and places the watermarks, as they are now, only on the watermark tab.
    ''' </summary>
    Private Sub RefreshPlayer()
        PlayerService.EditWatermarks(New PlayerComponents(picPlayer), TabControl.SelectedTab Is tbWaterMark)
    End Sub

    ''' <summary>
    ''' Cancel
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Close without setting DialogResult to OK, so OnFormClosing puts the opening edits back.
        Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A crop at least as tall and as wide as the video is dropped: for a 1920x1080 video, a
        ' 1920x1080 crop becomes no crop, while 1920x1000 stays.
        If ConvertTask.EditConfig.Crop.IsCrop Then
            If (ConvertTask.Chapter.VideoInfo.VideoHeight <= ConvertTask.EditConfig.Crop.Height) AndAlso (ConvertTask.Chapter.VideoInfo.VideoWidth <= ConvertTask.EditConfig.Crop.Width) Then
                ConvertTask.EditConfig.Crop.IsCrop = False
            End If
        End If

        ' Save runs before DialogResult is set to OK, and OnFormClosing then sees OK and keeps the
        ' edits.
        Save()

        DialogResult = btnOK.DialogResult

        Close()
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' The preview stops before closing; OnFormClosed then clears it. Closing other than by OK
        ' puts back the edits made since the form opened.
        participant_Operate(Me, New EventPlayerOperateTask(PlayerCmd.StopPreview))
        If DialogResult <> DialogResult.OK Then
            ConvertTask.EditConfig = originEditConfig
            ConvertTask.CustomWatermarks = originCustomWatermarks
            ConvertTask.Subtitle = originSubtitle
        End If
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)

        ' Clears the preview after OnFormClosing has stopped it.
        participant_clearPreview()
        MyBase.OnFormClosed(e)
    End Sub

#End Region


#Region " Crop"

    ''' <summary>
    ''' Recomputes the crop from the aspect choice at most once until btnCropOK resets the guard,
    ''' stopping the preview first. Its new Crop replaces whatever the boxes held.
    ''' </summary>
    Private Sub LoadCrop()
        If isCropOriginal Then
            Exit Sub
        End If

        isCropOriginal = True

        participant_Operate(Me, New EventPlayerOperateTask(PlayerCmd.StopPreview))

        ' Index 0 or 1 gives the whole-frame rectangle and any later index the letterbox one, each
        ' scaled to the video's size.
        If cmbAspectRatio.SelectedIndex < 2 Then
            SetUpDownAdjustTargets(CropArea.OriginRectangle, ConvertTask.Chapter.VideoInfo.VideoSize())
        Else
            SetUpDownAdjustTargets(CropArea.KeepAspectRatioLetterbox, ConvertTask.Chapter.VideoInfo.VideoSize())
        End If
    End Sub

    Private Sub cmbAspectRatio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAspectRatio.SelectedIndexChanged
        LoadCrop()
    End Sub

    Private Sub chkCrop_CheckedChanged(sender As Object, e As EventArgs) Handles chkCrop.CheckedChanged
        ' IsCrop is written before LoadCrop, which may replace the Crop object.
        ConvertTask.EditConfig.Crop.IsCrop = chkCrop.Checked

        LoadCrop()

        ' Checking enables the crop panel; unchecking leaves it as it is.
        If chkCrop.Checked Then
            pnlCrop.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' targetRectangle is a CropArea, in fractions of the frame, so it is scaled to originalSize.
    ''' </summary>
    Private Sub SetUpDownAdjustTargets(targetRectangle As RectangleF, originalSize As Size)
        isCrop = True

        ' The Crop takes width, height, x, y. A rectangle with X 0.1 and Width 0.8 on a 1920-wide
        ' frame gives X 192 and Width 1536.
        ConvertTask.EditConfig.Crop = New Crop(targetRectangle.Width * originalSize.Width, targetRectangle.Height * originalSize.Height, targetRectangle.X * originalSize.Width, targetRectangle.Y * originalSize.Height)

        udCropX.SetValueNoChanged(ConvertTask.EditConfig.Crop.X)
        udCropY.SetValueNoChanged(ConvertTask.EditConfig.Crop.Y)
        udCropH.SetValueNoChanged(ConvertTask.EditConfig.Crop.Height)
        udCropW.SetValueNoChanged(ConvertTask.EditConfig.Crop.Width)

    End Sub

    Private Sub udCrop_ValueChanged(sender As Object, e As DataEventArgs(Of Long)) Handles udCropX.ValueChanged, udCropY.ValueChanged, udCropW.ValueChanged, udCropH.ValueChanged
        ' Any box change rebuilds the whole crop from all four boxes, with IsCrop following
        ' chkCrop.
        ConvertTask.EditConfig.Crop = New Crop(udCropW.Value, udCropH.Value, udCropX.Value, udCropY.Value) With {.IsCrop = chkCrop.Checked}
    End Sub

    Private Sub btnCropOK_Click(sender As Object, e As EventArgs) Handles btnCropOK.Click

        ' Clearing the guard lets the following call recompute the crop from the current aspect
        ' choice at once.
        isCropOriginal = False

        cmbAspectRatio_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub btnCropOkReset_Click(sender As Object, e As EventArgs) Handles btnCropOkReset.Click
        ' After the whole-frame reset the aspect goes to index 0; if it was already 0, the combo
        ' raises no change and LoadCrop does not run again.
        btnCropReset_Click(sender, e)
        cmbAspectRatio.SelectedIndex = 0
    End Sub

    Private Sub btnCropReset_Click(sender As Object, e As EventArgs) Handles btnCropReset.Click
        isCrop = True

        ' The crop goes back to the whole frame; the call after it recomputes only if LoadCrop's
        ' guard is clear.
        SetUpDownAdjustTargets(CropArea.OriginRectangle, ConvertTask.Chapter.VideoInfo.VideoSize())

        cmbAspectRatio_SelectedIndexChanged(Nothing, Nothing)

    End Sub

#End Region

#Region " Rotate"

    Private Sub btnL90_Click(sender As Object, e As EventArgs) Handles btnL90.Click
        ' Left 90 with flips checked keeps the flips: both flips give RotateMode2, vertical gives
        ' RotateMode1, horizontal gives Rotate180. In these branches btnR90 is not changed.
        If btnRotateV180.Checked And btnRotateH180.Checked Then
            ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode2
        ElseIf btnRotateV180.Checked Then
            ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode1
        ElseIf btnRotateH180.Checked Then
            ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.Rotate180
        Else
            ' With no flip checked the button toggles: a checked right 90 is cleared to None,
            ' otherwise btnR90 is checked and the style becomes RotateMode4.
            If btnR90.Checked Then
                btnR90.Checked = False
                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.None
            Else
                btnR90.Checked = True

                btnRotateV180.Checked = False
                btnRotateH180.Checked = False

                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode4
            End If
        End If
    End Sub

    Private Sub btnR90_Click(sender As Object, e As EventArgs) Handles btnR90.Click
        ' Right 90 with flips checked keeps the flips, as Left 90 does.
        If btnRotateV180.Checked And btnRotateH180.Checked Then
            ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode2
        ElseIf btnRotateV180.Checked Then
            ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode1
        ElseIf btnRotateH180.Checked Then
            ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.Rotate180
        Else
            ' With no flip checked: a checked btnR90 is cleared to None, otherwise it is checked
            ' and the style becomes RotateMode3.
            If btnR90.Checked Then
                btnR90.Checked = False
                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.None
            Else
                btnR90.Checked = True

                btnRotateV180.Checked = False
                btnRotateH180.Checked = False

                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode3
            End If
        End If
    End Sub

    Private Sub btnLR180_Click(sender As Object, e As EventArgs) Handles btnRotateH180.Click
        If btnRotateH180.Checked Then
            ' Unchecking the horizontal flip leaves the vertical one, if checked.
            btnRotateH180.Checked = False
            ConvertTask.EditConfig.Rotation.RotateStyle = If(btnRotateV180.Checked, EnumVideoOption.RotateMode1, EnumVideoOption.None)
        Else
            btnRotateH180.Checked = True

            ' With the vertical flip also checked this gives RotateMode2; alone it gives
            ' Rotate180.
            If btnRotateV180.Checked Then
                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode2
            Else
                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.Rotate180
            End If

            ' Checking a flip replaces any 90-degree style and unchecks btnR90.
            btnR90.Checked = False
        End If
    End Sub

    Private Sub btnUD180_Click(sender As Object, e As EventArgs) Handles btnRotateV180.Click
        If btnRotateV180.Checked Then
            btnRotateV180.Checked = False
            ' Unchecking the vertical flip leaves the horizontal one, if checked.
            ConvertTask.EditConfig.Rotation.RotateStyle = If(btnRotateH180.Checked, EnumVideoOption.Rotate180, EnumVideoOption.None)
        Else
            btnRotateV180.Checked = True

            ' With the horizontal flip also checked this gives RotateMode2; alone it gives
            ' RotateMode1.
            If btnRotateH180.Checked Then
                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode2
            Else
                ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode1
            End If

            ' As with the horizontal flip, checking this one drops the 90-degree turn.
            btnR90.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Wired in the constructor rather than by Handles.
    ''' </summary>
    Private Sub btnRotateReset_Click(sender As Object, e As EventArgs)
        btnRotateV180.Checked = False
        btnRotateH180.Checked = False
        btnR90.Checked = False

        ConvertTask.EditConfig.Rotation.RotateStyle = EnumVideoOption.None
    End Sub
#End Region

#Region " Effect"

    ''' <summary>
    ''' Fills the speed, brightness, contrast and saturation sliders from the task's Tempo and Eq.
    ''' </summary>
    Private Sub LoadEffect()
        tbSpeed.SettingValue(ConvertTask.EditConfig.Tempo.PerCent)
        tbBrightness.SettingValue(ConvertTask.EditConfig.Eq.BrightValue)
        tbContrast.SettingValue(ConvertTask.EditConfig.Eq.ContrastValue)
        tbSaturation.SettingValue(ConvertTask.EditConfig.Eq.SaturationValue)
    End Sub

    Private Sub tbEffect_ValueChanged(sender As Object, e As DataEventArgs(Of Long))
        ' Any one slider's change writes all four values, so one handler serves each slider.
        ConvertTask.EditConfig.Tempo.PerCent = tbSpeed.Value
        ConvertTask.EditConfig.Eq.BrightValue = tbBrightness.Value
        ConvertTask.EditConfig.Eq.ContrastValue = tbContrast.Value
        ConvertTask.EditConfig.Eq.SaturationValue = tbSaturation.Value
    End Sub

    Private Sub btneffectReset_Click(sender As Object, e As EventArgs)
        ' The sliders are set before the new objects, so anything their handlers write lands in
        ' the Eq and Tempo that are then replaced.
        tbSpeed.Value = 50
        tbBrightness.Value = 50
        tbContrast.Value = 50
        tbSaturation.Value = 50

        ConvertTask.EditConfig.Eq = New Eq()

        ConvertTask.EditConfig.Tempo = New Tempo()
    End Sub

#End Region

#Region " Audio"

    Private Sub LoadAudio()
        tbVolume.SettingValue(ConvertTask.EditConfig.Volume.PerCent)
    End Sub

    Private Sub tbVolume_ValueChanged(sender As Object, e As DataEventArgs(Of Long))
        ' Takes the new value from the event data, not from the slider.
        ConvertTask.EditConfig.Volume.PerCent = e.Data
    End Sub

    Private Sub btnAudioReset_Click(sender As Object, e As EventArgs)
        tbVolume.Value = 50

        ' As with the effects, the slider goes to 50 first and the task then gets a new
        ' AudioVolume.
        ConvertTask.EditConfig.Volume = New AudioVolume()
    End Sub

#End Region


#Region " Watermark"

    Private Sub btnWatermarkAddImage_Click(sender As Object, e As EventArgs) Handles btnWatermarkAddImage.Click

        Dim imageFile As String = Filter.ImageFiles.BrowseMediaFile()

        ' Nothing is added when no file is chosen.
        If imageFile.IsNothing Then
            Return
        End If

        ' Adding raises ListChanged with ItemAdded, which sizes, places and chooses the new
        ' watermark.
        formEditorWatermarkBindingSource.Add(New Watermark(Watermark.WatermarkType.Image, imageFile))

    End Sub

    Private Sub btnWatermarkAddText_Click(sender As Object, e As EventArgs) Handles btnWatermarkAddText.Click

        Dim name As String = InputBox(R.WatermarkName)
        If name.IsNothing Then
            Return
        End If
        ' Text watermark names must differ from every watermark's text in Watermark.GetWatermarks;
        ' a repeat only shows a message.
        If Watermark.GetWatermarks.Select(Function(v) v.Text).Contains(name) Then
            MessageBox.Show(R.NameAlreadyExists)
            Return
        End If

        formEditorWatermarkBindingSource.Add(New Watermark(name, ConvertTask))

    End Sub

    Private Sub btnWatermarkRemove_Click(sender As Object, e As EventArgs) Handles btnWatermarkRemove.Click
        If panelListWatermark Is Nothing Then
            Return
        End If
        ' The confirmation is asked only when FunctionArgumentHelper.LetItSlide is True; Cancel
        ' keeps the watermark.
        If FunctionArgumentHelper.LetItSlide Then
            If DialogResult.OK <> MessageBox.Show(R.RemoveWatermarkTips, "", MessageBoxButtons.OKCancel) Then
                Return
            End If
        End If
        ' The preview stops before the chosen watermark is removed; the removal raises
        ' ListChanged, which rebuilds the thumbnails.
        participant_Operate(Me, New EventPlayerOperateTask(PlayerCmd.StopPreview))
        formEditorWatermarkBindingSource.RemoveCurrent()

        Return

    End Sub

    Private Sub btnWatermarkReset_Click(sender As Object, e As EventArgs)

        ' Only the slider is reset; tbWaterMarkT_ValueChanged passes the value on to the chosen
        ' watermark.
        tbWaterMarkT.Value = 50

    End Sub

    ''' <summary>
    ''' The slider shows the transparency of the chosen watermark.
    ''' </summary>
    Private Sub formEditorWatermarkBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        Dim mark = Watermark.CurrentOf(formEditorWatermarkBindingSource)
        ' With no watermark chosen the slider shows 50 and Remove is disabled.
        tbWaterMarkT.SettingValue(If(mark?.Transparency, 50))
        btnWatermarkRemove.Enabled = mark IsNot Nothing
    End Sub


    Private Sub formEditorWatermarkBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        ' A change to the chosen watermark's own values redraws the preview.
        RefreshPlayer()
    End Sub

    ''' <summary>
    ''' A new watermark starts at the top left of the frame, at its own size, and is chosen; the list
    ''' shows one picture per watermark.
    ''' </summary>
    Private Sub formEditorWatermarkBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
        If e.ListChangedType = ListChangedType.ItemAdded Then
            Dim mark = DirectCast(formEditorWatermarkBindingSource(e.NewIndex), Watermark)
            ' Every added watermark is measured against the video's frame size.
            mark.ReferenceSize = ConvertTask.Chapter.VideoInfo.VideoSize()
            ' A rectangle is made only when none was set: a 200x80 image gives (0, 0, 200, 80).
            If Not mark.IsSetRectangle Then mark.Rectangle = New RectangleF(PointF.Empty, mark.Image.Size)
            mark.AddToList()
            formEditorWatermarkBindingSource.Position = e.NewIndex
            ' Mono raises no CurrentChanged for the first item.
            formEditorWatermarkBindingSource_CurrentChanged(sender, e)
        End If
        ' Each list change, whether an add, a removal or a reset, rebuilds all thumbnails in list
        ' order, then redraws the borders and the preview.
        panelListWatermark.Controls.Clear()
        panelListWatermark.AddRangeControl(ConvertTask.CustomWatermarks.Select(Function(mark, index) CreateWatermarkItem(mark, index)).ToArray())
        formEditorWatermarkBindingSource_PositionChanged(sender, e)
        RefreshPlayer()
    End Sub

    Private Function CreateWatermarkItem(mark As Watermark, index As Integer) As Control
        Dim item As New PictureBox With {.Size = New Size(48, 48), .BackgroundImage = mark.Image, .BackgroundImageLayout = ImageLayout.Zoom, .Tag = mark}
        ' The lambda keeps the thumbnail's index, which stays right because the thumbnails are
        ' rebuilt on each list change.
        AddHandler item.Click, Sub() formEditorWatermarkBindingSource.Position = index
        Return item
    End Function

    Private Sub formEditorWatermarkBindingSource_PositionChanged(sender As Object, e As EventArgs)
        For Each item As PictureBox In panelListWatermark.Controls
            ' Compares by reference: only the thumbnail whose Tag is the chosen watermark gets a
            ' border.
            item.BorderStyle = If(item.Tag Is Watermark.CurrentOf(formEditorWatermarkBindingSource), BorderStyle.FixedSingle, BorderStyle.None)
        Next
    End Sub

    ''' <summary>
    ''' The binding source lists the task's watermarks and is the task's WatermarksSource, so the
    ''' preview follows the chosen one.
    ''' </summary>
    Private Sub LoadWatermark()
        ' The panel must exist before DataSource is set, because that raises ListChanged, whose
        ' handler fills the panel.
        panelListWatermark = New ListWatermarkStyle.ImageFlowLayoutPanelStartPage With {.Dock = DockStyle.Fill}
        pnlWaterMark.Controls.Add(panelListWatermark)
        AddHandler formEditorWatermarkBindingSource.CurrentChanged, AddressOf formEditorWatermarkBindingSource_CurrentChanged
        AddHandler formEditorWatermarkBindingSource.CurrentItemChanged, AddressOf formEditorWatermarkBindingSource_CurrentItemChanged
        AddHandler formEditorWatermarkBindingSource.ListChanged, AddressOf formEditorWatermarkBindingSource_ListChanged
        AddHandler formEditorWatermarkBindingSource.PositionChanged, AddressOf formEditorWatermarkBindingSource_PositionChanged
        formEditorWatermarkBindingSource.DataSource = ConvertTask.CustomWatermarks
        ConvertTask.WatermarksSource = formEditorWatermarkBindingSource
        AddHandler tbWaterMarkT.ValueChanged, AddressOf tbWaterMarkT_ValueChanged
        AddHandler btnWaterMarkReset.Click, AddressOf btnWatermarkReset_Click
        ' Called directly, so the slider and Remove button match the watermark chosen at start.
        formEditorWatermarkBindingSource_CurrentChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub tbWaterMarkT_ValueChanged(sender As Object, e As EventArgs)
        Dim mark = Watermark.CurrentOf(formEditorWatermarkBindingSource)
        ' The chosen watermark takes the slider value as a whole number; with none chosen only the
        ' preview is redrawn.
        If mark IsNot Nothing Then mark.Transparency = CInt(tbWaterMarkT.Value)
        RefreshPlayer()
    End Sub

    Private Sub TabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl.SelectedIndexChanged
        ' Switching pages redraws the preview, which shows the watermarks only on the watermark
        ' page.
        RefreshPlayer()
    End Sub

    Private Sub WatermarksSourceOnPositionChanged(sender As Object, e As EventArgs)

    End Sub

#End Region

#Region " Subtitle"

    ''' <summary>
    ''' The font, colour and code page chosen for the subtitle.
    ''' </summary>
    Private subtitleFont As Font

    ''' <summary>
    ''' The colour is kept apart from the font because FontDialog returns them separately.
    ''' </summary>
    Private subtitleColor As Color

    ''' <summary>
    ''' Zero when the task has no subtitle; the charset menu changes it.
    ''' </summary>
    Private subtitleCodePage As Integer

    ''' <summary>
    ''' Shows the task's subtitle, or the defaults without one; the path comes last, because its
    ''' change writes the subtitle back from all the controls.
    ''' </summary>
    Private Sub LoadSubtitle()
        ' Without a subtitle, a new FontParam gives the default font, colour, transparency and
        ' margin.
        Dim font = If(ConvertTask.Subtitle?.SubtitleParams, New FontParam)
        subtitleFont = New Font(font.font_name, font.font_size)
        subtitleColor = Color.FromArgb(font.font_color)
        subtitleCodePage = If(ConvertTask.Subtitle?.CodePage, 0)
        tbSubtitleT.SettingValue(font.transparency)
        tbSubtitleP.SettingValue(font.margin_v)
        ' Alignment 6 shows as Top, 10 as Middle, and any other value as Bottom, which
        ' GetTaskSubtitleInfo then writes as 2.
        SubtitleBtnsChecked(If(font.alignment = 6, "Top", If(font.alignment = 10, "Middle", "Bottom")))
        ' A style is found by its joined params string; with no match the Empty style is chosen.
        cmbSubtitleStyle.SelectedStyle = If(cmbSubtitleStyle.Items.FirstOrDefault(Function(style) StyleParams(style) = font.style), SubtitleStyleColors.Empty)
        txtSubtitle.Text = ConvertTask.Subtitle?.SubtitlesPath
        SubtitleBtnsEnabled(ConvertTask.Subtitle IsNot Nothing)
        ' Handlers are added on the first call only; later calls from Reset just reload the
        ' controls.
        If subtitleLoaded Then Return
        subtitleLoaded = True
        AddHandler tbSubtitleT.ValueChanged, AddressOf tbSubtitleT_ValueChanged
        AddHandler tbSubtitleP.ValueChanged, AddressOf tbSubtitleP_ValueChanged
        ' A style change writes the subtitle back through txtSubtitle_TextChanged, like every
        ' other subtitle control.
        AddHandler cmbSubtitleStyle.SelectedItemChanged, AddressOf txtSubtitle_TextChanged
    End Sub

    Private subtitleLoaded As Boolean

    Private Sub btnSubtitleReset_Click(sender As Object, e As EventArgs)
        ' The path goes first, as the style's change writes the subtitle back from it.
        txtSubtitle.Text = Nothing
        ' Clearing the text already writes Nothing into the task, since there is no file; the
        ' explicit clear and reload then bring the controls back to defaults.
        ConvertTask.Subtitle = Nothing
        LoadSubtitle()
    End Sub

    Private Sub btnSelectPath_Click(sender As Object, e As EventArgs) Handles btnSubtitlePath.Click
        Dim subtitleFile = Filter.SubtitleFiles.BrowseMediaFile()
        ' Setting the text raises TextChanged, which builds the subtitle from the new path.
        If Not subtitleFile.IsNothing Then txtSubtitle.Text = subtitleFile
    End Sub

    Private Sub btnSubtitleFont_Click(sender As Object, e As EventArgs) Handles btnSubtitleFont.Click
        Using dialog As New FontDialog With {.Font = subtitleFont, .Color = subtitleColor, .ShowColor = True}
            ' Cancel keeps the earlier font and colour and writes nothing.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            subtitleFont = dialog.Font
            subtitleColor = dialog.Color
        End Using
        ' A new font or colour is written back into the task at once.
        txtSubtitle_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Offers the character sets by group; the chosen one is checked.
    ''' </summary>
    Private Sub btnSubtitleCharset_Click(sender As Object, e As EventArgs) Handles btnSubtitleCharset.Click
        ' A new menu is built each click, so its checks follow the current code page.
        Dim menu As New ContextMenuStrip()
        For Each charSet In ProfileManager.SubtitleCharSet.CharSets
            Dim group As New ToolStripMenuItem(charSet.Name)
            For Each encoding In charSet.Encodings
                ' Each item keeps its own page, because a For Each variable in VB is new on each
                ' pass.
                Dim page = CInt(encoding.CodecPage)
                Dim item As New ToolStripMenuItem(encoding.Name) With {.Checked = page = subtitleCodePage}
                AddHandler item.Click, Sub()
                                           subtitleCodePage = page
                                           txtSubtitle_TextChanged(item, EventArgs.Empty)
                                       End Sub
                group.DropDownItems.Add(item)
            Next
            menu.Items.Add(group)
        Next
        ' The menu opens just below the button.
        menu.Show(btnSubtitleCharset, 0, btnSubtitleCharset.Height)
    End Sub

    ''' <summary>
    ''' Looks beside the source for a subtitle file of the same name.
    ''' </summary>
    Private Sub btnSubtitleSearch_Click(sender As Object, e As EventArgs) Handles btnSubtitleSearch.Click
        ' Looks for files named like the source with any extension and takes the first ending in
        ' .srt, .ass or .ssa, in any case: movie.mp4 finds movie.SRT. With no match the text stays
        ' as it was.
        Dim found = ConvertTask.FileInfo.Directory.GetFiles(IO.Path.GetFileNameWithoutExtension(ConvertTask.FileInfo.Name) & ".*").
            FirstOrDefault(Function(file) {".srt", ".ass", ".ssa"}.Contains(file.Extension.ToLowerInvariant()))
        If found IsNot Nothing Then txtSubtitle.Text = found.FullName
    End Sub

    Private Sub btnSubtitleTop_Click(sender As Object, e As EventArgs) Handles btnSubtitleTop.Click, btnSubtitleMiddle.Click, btnSubtitleBottom.Click
        ' The sender picks the place; any sender other than Middle or Bottom gives Top.
        SubtitleBtnsChecked(If(sender Is btnSubtitleMiddle, "Middle", If(sender Is btnSubtitleBottom, "Bottom", "Top")))
        txtSubtitle_TextChanged(sender, e)
    End Sub

    Private Sub tbSubtitleT_ValueChanged(sender As Object, e As EventArgs)
        txtSubtitle_TextChanged(sender, e)
    End Sub

    Private Sub tbSubtitleP_ValueChanged(sender As Object, e As EventArgs)
        txtSubtitle_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Writes the subtitle, as the controls show it, into the task.
    ''' </summary>
    Private Sub txtSubtitle_TextChanged(sender As Object, e As EventArgs) Handles txtSubtitle.TextChanged
        ' Nothing until LoadSubtitle has run, so text set by the designer writes nothing into the
        ' task.
        If subtitleFont Is Nothing Then Return
        ConvertTask.Subtitle = GetTaskSubtitleInfo(txtSubtitle.Text)
        ' A path to no file gives Nothing, which also disables the style controls.
        SubtitleBtnsEnabled(ConvertTask.Subtitle IsNot Nothing)
    End Sub

    ''' <summary>
    ''' The subtitle file at path with the chosen code page, font, colour, transparency, place and
    ''' style; Nothing when there is no such file.
    ''' </summary>
    Private Function GetTaskSubtitleInfo(path As String) As SubtitleInfo
        ' An empty path or one to a missing file gives Nothing, which removes the task's subtitle.
        If String.IsNullOrEmpty(path) OrElse Not IO.File.Exists(path) Then Return Nothing
        Dim style = If(cmbSubtitleStyle.SelectedStyle, SubtitleStyleColors.Empty)
        Return New SubtitleInfo With {
            .subtitles_path = path,
            .subtitles_type = IO.Path.GetExtension(path).TrimStart("."c).ToLowerInvariant(),
            .codec_page = subtitleCodePage,
            .subtitle_params = New FontParam With {
                .font_name = subtitleFont.Name, .font_size = subtitleFont.SizeInPoints, .font_color = subtitleColor.ToArgb(),
                .transparency = CInt(tbSubtitleT.Value), .margin_v = CInt(tbSubtitleP.Value),
                .alignment = If(SubtitleBtnTopChecked, 6, If(SubtitleBtnMiddleChecked, 10, 2)), .style = StyleParams(style)}}
    End Function

    Private Shared Function StyleParams(style As SubtitleStyleColors) As String
        ' Joins border style, outline and shadow with commas; the same string is stored in the
        ' subtitle and used to find the style again in LoadSubtitle.
        Return String.Join(",", style.ParamsBorderStyle, style.ParamsOutLine, style.ParamsShadow)
    End Function

    Private Sub SubtitleBtnsChecked(ck As String)
        ' Any other value leaves all three False, and GetTaskSubtitleInfo then writes alignment 2.
        SubtitleBtnTopChecked = ck = "Top"
        SubtitleBtnMiddleChecked = ck = "Middle"
        SubtitleBtnBottomChecked = ck = "Bottom"
        btnSubtitleTop.Checked = SubtitleBtnTopChecked
        btnSubtitleMiddle.Checked = SubtitleBtnMiddleChecked
        btnSubtitleBottom.Checked = SubtitleBtnBottomChecked
    End Sub

    ''' <summary>
    ''' The style controls work only once a subtitle file is chosen.
    ''' </summary>
    Private Sub SubtitleBtnsEnabled(val As Boolean)
        ' The path box and its browse and search buttons are not in this list, so a subtitle can
        ' still be chosen while these are disabled.
        For Each control As Control In {btnSubtitleFont, btnSubtitleCharset, btnSubtitleTop, btnSubtitleMiddle, btnSubtitleBottom, tbSubtitleT, tbSubtitleP, cmbSubtitleStyle}
            control.Enabled = val
        Next
    End Sub

#End Region

End Class
