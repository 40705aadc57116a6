Imports ProfileManager

''' <summary>
''' The custom preset (FormSettingPreset) and the custom output size (FormConvertSizeLimit): what
''' the user chooses becomes the task's output, which ffmpeg writes.
''' </summary>
Public Class PresetTests
    Inherits TestMedia

    ''' <summary>
    ''' A task for a noisy test clip (noise keeps the encoder from undershooting a bit rate), with
    ''' the MP4 profile and its first preset, as the profile box hands it on.
    ''' </summary>
    Private Function NoisyTask(seconds As Integer) As TaskItem
        ' The clip runs at 30 fps with fresh noise on every frame (allf=t) and high source quality
        ' (-q:v 2).
        Dim file = Clip("clip.avi", seconds, rate:=30, options:="-vf noise=alls=40:allf=t -q:v 2")
        Dim profile As New Profile(LoadProfile("MP4"))
        ' Only the first preset is kept, so Presets(0) is the one the forms edit and the
        ' conversion uses.
        profile.Presets = {profile.Presets(0)}
        Return NewTask(file, profile)
    End Function

    <Fact>
    Public Sub CustomPresetBecomesTheOutput()
        Dim task = NoisyTask(2)
        ' The form works on CurProfile, and the test takes form.CurProfile back into the task once
        ' OK is clicked.
        Using form As New FormSettingPreset With {.CurProfile = task.OutProfile}
            form.Show()
            form.cmbResolution.SelectedItem = "640x480"
            form.cmbFrame.SelectedItem = "25"
            Click(form.btnOK)
            Assert.Equal(DialogResult.OK, form.DialogResult)
            task.OutProfile = form.CurProfile
        End Using
        ' The task's output resolution is read from the profile it was just given.
        Assert.Equal("640x480", task.OutResolution)

        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        ' The clip has sound, so ffprobe also prints lines for the audio stream. Take(3) keeps the
        ' first stream's width, height and frame rate.
        Assert.Equal({"640", "480", "25/1"}, Probe(task.TargetFile, "stream=width,height,r_frame_rate").Take(3))
    End Sub

    <Fact>
    Public Sub PresetValuesNotChosenStayAndChannelLayoutsCountTheirChannels()
        Dim task = NoisyTask(1)
        ' A bit rate is set before the form opens. It is not one of the combo box's entries, so
        ' nothing is selected for it.
        task.OutProfile.Presets(0).Video.BitRate = "2500"
        Using form As New FormSettingPreset With {.CurProfile = task.OutProfile}
            form.Show()
            Assert.Null(form.cmbBitRate.SelectedItem)
            ' The first channel entry whose text starts with "5.1" is chosen.
            form.cmbChannel.SelectedItem = form.cmbChannel.Items.First(Function(c) c.ToString().StartsWith("5.1"))
            Click(form.btnOK)
            Assert.Equal("2500", form.CurProfile.Presets(0).Video.BitRate)
            ' The 5.1 layout is stored as its channel count, 5 + 1 = 6.
            Assert.Equal("6", form.CurProfile.Presets(0).Audio.Channels)
            ' An edited preset is renamed to the custom mode.
            Assert.Equal(DefaultProfile.CustomMode.ToString(), form.CurProfile.Presets(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenSizeDrivesTheBitRateSoTheOutputLandsNearIt()
        Dim task = NoisyTask(8)
        ' 1024 × 1024 = 1,048,576 bytes.
        Const size As Integer = 1024 * 1024
        Using form As New FormConvertSizeLimit(task)
            ' ShowDialog blocks, so the answer is armed first. Raising OnValidated stands for
            ' leaving the text box, which is when the typed size is taken in.
            Dialogs.WhenShown(Of FormConvertSizeLimit)(Sub(dialog)
                                                           dialog.radCustom.Checked = True
                                                           dialog.TxtSize.Text = size.ToString()
                                                           Raise(dialog.TxtSize, "OnValidated", EventArgs.Empty)
                                                           dialog.btnOK.PerformClick()
                                                       End Sub)
            Assert.Equal(DialogResult.OK, form.ShowDialog())
        End Using
        ' 1 MB over about 8 s is about 1048 kbps, less the profile's 128 kbps of audio.
        Assert.InRange(task.CustomVideoBitRate.Value, 900, 925)

        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        ' The file must land within 20% of the target, which is between 838,861 and 1,258,291
        ' bytes.
        Assert.InRange(New FileInfo(task.TargetFile).Length, size * 0.8, size * 1.2)
    End Sub

    <Fact>
    Public Sub SizeOutsideTheBoundsIsRefusedAndAutoDropsTheCustomBitRate()
        Dim task = NoisyTask(8)
        ' A bit rate is set up front, so that choosing Auto can be seen to drop it.
        task.CustomVideoBitRate = 500
        Using form As New FormConvertSizeLimit(task)
            form.Show()
            ' The text the form opened with is the accepted value, and a size out of bounds must
            ' fall back to it.
            Dim accepted = form.TxtSize.Text
            ' The two tries are one byte under the minimum and one byte over the maximum, after
            ' both bounds are converted from MB to bytes.
            For Each bytes In {UtilTool.ConvertToBytesFromMB(form.CustomSizeMin) - 1, UtilTool.ConvertToBytesFromMB(form.CustomSizeMax) + 1}
                form.TxtSize.Text = bytes.ToString()
                Raise(form.TxtSize, "OnValidated", EventArgs.Empty)
                Assert.Equal(accepted, form.TxtSize.Text)
            Next
            ' Choosing Auto before OK clears the custom bit rate from the task.
            form.radAuto.Checked = True
            form.btnOK.PerformClick()
        End Using
        Assert.False(task.CustomVideoBitRate.HasValue)
    End Sub

End Class
