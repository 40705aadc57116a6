' Dialog that lets the user edit a custom preset, started from a profile's first preset, through
' combo boxes for video and audio settings. The shared constructor builds the option lists once,
' each sorted numerically. OnLoad puts into Profiles a new profile whose only preset is that
' custom one, and preselects each box from the preset's values. On OK the chosen texts are written
' into the custom preset and CurProfile is replaced by the profile holding it; Cancel leaves
' CurProfile as it was. Skin and language handlers are attached while the window handle exists and
' removed when the form closes.
Imports ProfileManager
Imports VideoConverterUltimate.ResourcesUtilities
Imports VideoConverterUltimate.Utility

Public Class FormSettingPreset
    Inherits FormSkinFramePop

    ''' <summary>
    ''' Must have at least one preset before the form loads; after OK it is the new profile whose
    ''' sole preset is the custom one.
    ''' </summary>
    Public Property CurProfile As Profile

#Region "Profile List"
    ''' <summary>
    ''' Holds the single working profile built in OnLoad, which btnOK_Click searches for the custom
    ''' preset.
    ''' </summary>
    Private Property Profiles As Profile()

    Private Shared ReadOnly DefaultVideoResolution As String()
    Private Shared ReadOnly DefaultVideoFrameRate As String()
    Private Shared ReadOnly DefaultVideoBitRate As String()
    Private Shared ReadOnly DefaultAudioChannel As DisplayString()
    Private Shared ReadOnly DefaultAudioSampleRate As String()
    Private Shared ReadOnly DefaultAudioBitRate As String()

#End Region

    Shared Sub New()
        ' Largest first by width, then by height, so "3840x2880" precedes "3840x2400"; the mixed
        ' "x"/"X" spellings are kept as written.
        DefaultVideoResolution = (From size In
                                     {"176x144", "320x240", "320x256", "352x288", "480x320", "480x360", "480X368", "640x480", "640X512",
                                      "720x480", "720x576", "720x720", "800x600", "1080x1080", "1280x720", "1280x960", "1280x1024", "1920X1080", "1920X1200", "2560x1600", "2560X1920", "3840x2400", "3840x2880", "3840x2160", "4096X3072", "7680x6000"}.OrderByDescending(Function(s) s,
                                                          New StringToResolutionComparer()
                                            )
                                     Select size).ToArray()

        DefaultVideoFrameRate =
            New String() {"60", "50", "40", "30", "29.97", "25", "24", "23.976", "20", "19", "18", "17", "16", "15", "14", "12", "10"}.OrderByDescending(
                Function(s) s, New StringToDicimalComparer()).ToArray()

        ' Compared as decimals rather than text; as text, "96" would sort above "102400".
        DefaultVideoBitRate =
            New String() _
                {"102400", "92160", "87040", "81920", "71680", "61440", "51200", "46080", "40960", "38400", "36864",
                 "30720", "25600", "20480", "15360", "14336", "12288", "10240", "8192", "7168", "6144", "5120", "4096",
                 "3072", "2048", "1536", "1024", "1000", "800", "768", "512", "384", "320", "256", "128", "96", "64"
            }.OrderByDescending(Function(s) s, New StringToDicimalComparer()).ToArray()

        ' Ordered ascending by Value; Fill matches the text before the first space, and
        ' btnOK_Click turns the choice back into a channel count.
        DefaultAudioChannel =
            New DisplayString() _
                {New DisplayString("1 (Mono)"), New DisplayString("2 (Stereo)"), New DisplayString("3"),
                 New DisplayString("4"),
                 New DisplayString("5"), New DisplayString("5.1 (5 Point One)"), New DisplayString("6"),
                 New DisplayString("7"),
                 New DisplayString("7.1")}.OrderBy(Function(s) s.Value).ToArray()
        DefaultAudioSampleRate =
            New String() _
                {"96000", "88200", "64000", "48000", "44100", "32000", "22050", "16000", "11025", "8000"}.OrderByDescending(
                Function(s) s, New StringToDicimalComparer()) _
                .ToArray()

        DefaultAudioBitRate =
            New String() _
                {"768", "448", "320", "256", "224", "192", "160", "128", "96", "64"}.OrderByDescending(Function(s) s, New StringToDicimalComparer()).ToArray
    End Sub

    ''' <summary>
    ''' Runs at load and again whenever the skin is initialised.
    ''' </summary>
    Private Sub LoadSkins()
        For Each btn In {btnOK, btnCancel}
            btn.DrawText = True
            btn.NormalBackColor = Color.White
            btn.NormalBorderColor = Color.Gray
        Next
    End Sub

    ''' <summary>
    ''' Invalidate repaints the buttons at once with the new captions.
    ''' </summary>
    Private Sub ChangLang()
        btnOK.NormalText = GetSysString("OK")
        btnCancel.NormalText = GetSysString("CANCEL")
        btnOK.Invalidate()
        btnCancel.Invalidate()
    End Sub


    ''' <summary>
    ''' Removed again in OnFormClosed, so the long-lived controller instances stop referring to and
    ''' calling into a closed form.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        AddHandler SkinController.Instance.SkinInited, AddressOf LoadSkins
        AddHandler LanguageController.Instance.LanguageChanged, AddressOf ChangLang
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        RemoveHandler SkinController.Instance.SkinInited, AddressOf LoadSkins
        RemoveHandler LanguageController.Instance.LanguageChanged, AddressOf ChangLang
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Called directly because the events only report later changes.
        LoadSkins()
        ChangLang()
        ' The custom preset starts as a copy of the profile's chosen preset.
        Dim custom As New ProfilePreset(CurProfile.Presets(0)) With {.Name = DefaultProfile.CustomMode.ToString()}
        ' CurProfile itself is reassigned only when OK is pressed.
        Profiles = {New Profile(CurProfile) With {.Presets = {custom}}}
        ' With no Videos the list is empty, nothing is selected, and OK keeps the preset's codec.
        Fill(cmbVideoEnc, If(CurProfile.Videos, {}).Select(Function(v) v.Codec), custom.Video.Codec)
        Fill(cmbBitRate, DefaultVideoBitRate, custom.Video.BitRate)
        ' Width 1280 and height 720 give "1280x720"; the case-insensitive match lets "1920x1080"
        ' select "1920X1080".
        Fill(cmbResolution, DefaultVideoResolution, custom.Video.Width & "x" & custom.Video.Height)
        Fill(cmbFrame, DefaultVideoFrameRate, custom.Video.FrameRate)
        Fill(cmbAudioEnc, If(CurProfile.Audios, {}).Select(Function(a) a.Codec), custom.Audio.Codec)
        ' A count of "2" selects "2 (Stereo)", and "6" selects "6" rather than "5.1 (5 Point
        ' One)".
        Fill(cmbChannel, DefaultAudioChannel, custom.Audio.Channels)
        Fill(cmbSampleRate, DefaultAudioSampleRate, custom.Audio.SampleRate)
        Fill(cmbAudioBitRate, DefaultAudioBitRate, custom.Audio.BitRate)
    End Sub

    ''' <summary>
    ''' Lists items in box and selects the one whose text (up to a space) is value, e.g. "2 (Stereo)"
    ''' for "2"; a value not listed selects nothing.
    ''' </summary>
    Private Shared Sub Fill(ByVal box As GImageComboBox, ByVal items As IEnumerable, ByVal value As String)
        box.Items.Clear()
        For Each item In items
            box.Items.Add(item)
        Next
        ' With several matches the first in list order wins; with none, SelectedItem becomes
        ' Nothing.
        box.SelectedItem = box.Items.FirstOrDefault(Function(i) String.Equals(i.ToString().Split(" "c)(0), value, StringComparison.OrdinalIgnoreCase))
    End Sub

    ''' <summary>
    ''' The text of the box's choice, or current when nothing is chosen.
    ''' </summary>
    Private Shared Function Picked(ByVal box As GImageComboBox, ByVal current As String) As String
        Return If(box.SelectedItem Is Nothing, current, box.SelectedItem.ToString())
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCancel.Click
        ' CurProfile is untouched, so the caller keeps its original profile.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OnLoad leaves exactly one preset with this name, so First finds it.
        Dim preset = Profiles.First(
                Function(profile) profile.Presets.Any(Function(p) Equals(p.Name, DefaultProfile.CustomMode.ToString()))
            ).Presets.First(Function(p) Equals(p.Name, DefaultProfile.CustomMode.ToString()))

        preset.Video.Codec = Picked(cmbVideoEnc, preset.Video.Codec)
        preset.Video.BitRate = Picked(cmbBitRate, preset.Video.BitRate)
        ' Falls back to the preset's own size; "1920X1080" splits into width "1920" and height
        ' "1080".
        Dim size = Picked(cmbResolution, preset.Video.Width & "x" & preset.Video.Height).Split("x"c, "X"c)
        preset.Video.Width = size(0)
        preset.Video.Height = size(1)
        preset.Video.FrameRate = Picked(cmbFrame, preset.Video.FrameRate)
        preset.Audio.Codec = Picked(cmbAudioEnc, preset.Audio.Codec)
        ' Channel layouts count their subwoofer: "5.1" is 6 channels.
        If cmbChannel.SelectedItem IsNot Nothing Then preset.Audio.Channels = CStr(Math.Ceiling(Val(cmbChannel.SelectedItem.ToString())))
        preset.Audio.SampleRate = Picked(cmbSampleRate, preset.Audio.SampleRate)
        preset.Audio.BitRate = Picked(cmbAudioBitRate, preset.Audio.BitRate)
        ' This is the only entry in Profiles, so CurProfile now carries the custom preset as its
        ' sole preset.
        CurProfile = Profiles.First(Function(profile) profile.Presets.Contains(preset))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Orders numeric strings by decimal value; CDec would throw on non-numeric text, which the
    ''' fixed lists do not contain.
    ''' </summary>
    Private Class StringToDicimalComparer
        Implements IComparer(Of String)

        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
            Return CDec(x).CompareTo(CDec(y))
        End Function
    End Class

    ''' <summary>
    ''' Compares "WxH" strings by width, and only when widths tie, by height.
    ''' </summary>
    Private Class StringToResolutionComparer
        Implements IComparer(Of String)

        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
            Dim arrX As String() = x.Split(New Char() {"x"c, "X"c})
            Dim arrY As String() = y.Split(New Char() {"x"c, "X"c})
            If CDec(arrX(0)).CompareTo(CDec(arrY(0))) <> 0 Then
                Return CDec(arrX(0)).CompareTo(CDec(arrY(0)))
            End If
            Return CDec(arrX(1)).CompareTo(CDec(arrY(1)))
        End Function
    End Class

    Public Property Quality As Integer

End Class
