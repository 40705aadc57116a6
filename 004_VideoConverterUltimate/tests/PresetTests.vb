Imports System.Diagnostics
Imports Apowersoft.Media.FFMpeg
Imports ProfileManager

''' <summary>
''' The custom preset (FormSettingPreset) and the custom output size (FormConvertSizeLimit): what
''' the user chooses becomes the task's output, which ffmpeg writes.
''' </summary>
Public Class PresetTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "PresetTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _output As String = AppSettings.OutputDirectory_Convert

    Public Sub New()
        Directory.CreateDirectory(_dir)
        AppSettings.OutputDirectory_Convert = _dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettings.OutputDirectory_Convert = _output
        Directory.Delete(_dir, True)
    End Sub

    Private Shared Function Run(program As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>
    ''' A task for a noisy test clip (noise keeps the encoder from undershooting a bit rate), with
    ''' the MP4 profile and its first preset, as the profile box hands it on.
    ''' </summary>
    Private Function NewTask(seconds As Integer) As TaskItem
        Dim file = Path.Combine(_dir, "clip.avi")
        Run("ffmpeg", String.Format("-v error -y -f lavfi -i testsrc=size=320x240:rate=30:duration={0} -f lavfi -i sine=duration={0} -vf noise=alls=40:allf=t -c:v mpeg4 -q:v 2 -c:a aac ""{1}""", seconds, file))
        Dim profile As Profile
        Using reader As New StringReader(Documents.profile)
            profile = New Profile(CType(New Xml.Serialization.XmlSerializer(GetType(XmlProfiles)).Deserialize(reader), XmlProfiles).Profiles.First(Function(p) p.Name = "MP4"))
        End Using
        profile.Presets = {profile.Presets(0)}
        Dim task As New TaskItem(file) With {.OutProfile = profile}
        task.SetTask(New ConvertTask(file))
        Return task
    End Function

    Private Shared Function Probe(file As String, entries As String) As String
        Return Run("ffprobe", "-v error -select_streams v:0 -show_entries " & entries & " -of csv=p=0 """ & file & """")
    End Function

    Private Shared Sub Validate(ByVal control As Control)
        GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CustomPresetBecomesTheOutput()
        Dim task = NewTask(2)
        Using form As New FormSettingPreset With {.CurProfile = task.OutProfile}
            form.Show()
            form.cmbResolution.SelectedItem = "640x480"
            form.cmbFrame.SelectedItem = "25"
            Dialogs.Click(form.btnOK)
            Assert.Equal(DialogResult.OK, form.DialogResult)
            task.OutProfile = form.CurProfile
        End Using
        Assert.Equal("640x480", task.OutResolution)

        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        Assert.Equal("640,480,25/1", Probe(task.TargetFile, "stream=width,height,r_frame_rate"))
    End Sub

    <Fact>
    Public Sub PresetValuesNotChosenStayAndChannelLayoutsCountTheirChannels()
        Dim task = NewTask(1)
        task.OutProfile.Presets(0).Video.BitRate = "2500"
        Using form As New FormSettingPreset With {.CurProfile = task.OutProfile}
            form.Show()
            Assert.Null(form.cmbBitRate.SelectedItem)
            form.cmbChannel.SelectedItem = form.cmbChannel.Items.First(Function(c) c.ToString().StartsWith("5.1"))
            Dialogs.Click(form.btnOK)
            Assert.Equal("2500", form.CurProfile.Presets(0).Video.BitRate)
            Assert.Equal("6", form.CurProfile.Presets(0).Audio.Channels)
            Assert.Equal(DefaultProfile.CustomMode.ToString(), form.CurProfile.Presets(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenSizeDrivesTheBitRateSoTheOutputLandsNearIt()
        Dim task = NewTask(8)
        Const size As Integer = 1024 * 1024
        Using form As New FormConvertSizeLimit(task)
            Dialogs.WhenShown(Of FormConvertSizeLimit)(Sub(dialog)
                                                           dialog.radCustom.Checked = True
                                                           dialog.TxtSize.Text = size.ToString()
                                                           Validate(dialog.TxtSize)
                                                           dialog.btnOK.PerformClick()
                                                       End Sub)
            Assert.Equal(DialogResult.OK, form.ShowDialog())
        End Using
        ' 1 MB over about 8 s is about 1048 kbps, less the profile's 128 kbps of audio.
        Assert.InRange(task.CustomVideoBitRate.Value, 900, 925)

        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        Assert.InRange(New FileInfo(task.TargetFile).Length, size * 0.8, size * 1.2)
    End Sub

    <Fact>
    Public Sub SizeOutsideTheBoundsIsRefusedAndAutoDropsTheCustomBitRate()
        Dim task = NewTask(8)
        task.CustomVideoBitRate = 500
        Using form As New FormConvertSizeLimit(task)
            form.Show()
            Dim accepted = form.TxtSize.Text
            For Each bytes In {UtilTool.ConvertToBytesFromMB(form.CustomSizeMin) - 1, UtilTool.ConvertToBytesFromMB(form.CustomSizeMax) + 1}
                form.TxtSize.Text = bytes.ToString()
                Validate(form.TxtSize)
                Assert.Equal(accepted, form.TxtSize.Text)
            Next
            form.radAuto.Checked = True
            form.btnOK.PerformClick()
        End Using
        Assert.False(task.CustomVideoBitRate.HasValue)
    End Sub

End Class
