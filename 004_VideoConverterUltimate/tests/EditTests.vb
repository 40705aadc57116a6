Imports System.Globalization
Imports Apowersoft.Media.FFMpeg

''' <summary>
''' The edit job: crop, rotation, speed and volume set in FormEdit reach the converted output; and
''' the rules of the crop, rotate, reset and cancel buttons.
''' </summary>
Public Class EditTests
    Inherits TestMedia

    ''' <summary>
    ''' The crop and rotation of one visit stay when the form opens again for the speed.
    ''' </summary>
    <Fact>
    Public Sub CroppedRotatedFasterOutput()
        ' The 10-second source is 320x240, as the full-frame test below shows.
        Dim row = ListedRow(Clip("clip.avi", 10), "MP4")
        Dim task = row.TaskItem
        Dialogs.WhenShown(Of FormEdit)(Sub(form)
                                           ' Cropping to 160x120 and then turning a quarter turn
                                           ' right gives the 120x160 asserted below.
                                           form.udCropW.Value = 160
                                           form.udCropH.Value = 120
                                           Click(form.btnR90)
                                           Click(form.btnOK)
                                       End Sub)
        ' The handler is queued before the click, and runs once the FormEdit opened by the crop
        ' button is shown.
        Click(row.btnCrop)
        Dialogs.WhenShown(Of FormEdit)(Sub(form)
                                           ' Speed 100 against the default of 50 is double speed,
                                           ' so the 10-second source plays in 5 seconds.
                                           form.tbSpeed.Value = 100
                                           Click(form.btnOK)
                                       End Sub)
        ' The effect button opens the form again; the crop and turn from the first visit still
        ' count.
        Click(row.btnEffect)
        ' The row shows the output as the edits make it.
        Assert.Equal({"120x160", "00:00:05"}, {row.lbOutResolution.Text, row.lbOutDuration.Text})
        task.DoConvert()


        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        ' The two stream fields come first, then the duration.
        Dim sizeAndDuration = Probe(task.TargetFile, "stream=width,height:format=duration")
        Assert.Equal({"120", "160"}, sizeAndDuration.Take(2))
        Assert.InRange(Double.Parse(sizeAndDuration.Last(), CultureInfo.InvariantCulture), 4.8, 5.2)
    End Sub

    <Fact>
    Public Sub FullFrameCropIsDropped()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormEdit(task)
            ' A new form starts with a crop that covers the whole 320x240 frame.
            Assert.True(task.EditConfig.Crop.IsCrop)
            Assert.Equal({320, 240}, {form.udCropW.Value, form.udCropH.Value})
            Click(form.btnOK)
        End Using
        ' OK drops a crop that cuts nothing away.
        Assert.False(task.EditConfig.Crop.IsCrop)
    End Sub

    ''' <summary>
    ''' Each button gives one rotation: each 90 degree button turns its own quarter turn on and off,
    ''' and a flip unchecked leaves the other one.
    ''' </summary>
    <Fact>
    Public Sub EachRotateButtonGivesOneRotation()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormEdit(task)
            ' Each pair is a button and the RotateStyle expected after its click; each one depends
            ' on the clicks before it, so the order matters.
            Dim steps = {
                (form.btnL90, EnumVideoOption.RotateMode4), (form.btnL90, EnumVideoOption.None),
                (form.btnR90, EnumVideoOption.RotateMode3), (form.btnRotateH180, EnumVideoOption.Rotate180),
                (form.btnRotateV180, EnumVideoOption.RotateMode2), (form.btnR90, EnumVideoOption.RotateMode2),
                (form.btnRotateH180, EnumVideoOption.RotateMode1), (form.btnRotateV180, EnumVideoOption.None)}
            For Each [step] In steps
                Click([step].Item1)
                Assert.Equal([step].Item2, task.EditConfig.Rotation.RotateStyle)
            Next
            ' After the steps leave no rotation, one more click on the horizontal flip leaves only
            ' that button checked.
            Click(form.btnRotateH180)
            Assert.Equal({False, True, False}, {form.btnR90.Checked, form.btnRotateH180.Checked, form.btnRotateV180.Checked})
            Click(form.btnCancel)
        End Using
    End Sub

    <Fact>
    Public Sub LeftTurnIsCounterClockwise()
        ' A clip with no sound and a fine quality setting, so the pixel colours compare closely.
        Dim source = Clip("clip.avi", 1, sound:=False, options:="-q:v 2")
        Dim task = NewTask(source, LoadProfile("MP4"))
        Using form As New FormEdit(task)
            Click(form.btnL90)
            Click(form.btnOK)
        End Using
        ' StartConvert returns 0 after a successful conversion.
        Assert.Equal(0, task.StartConvert())
        Using output = Frame(task.TargetFile, 0.5), original = Frame(source, 0.5)
            ' A quarter turn swaps the 320x240 source to 240x320.
            Assert.Equal(New Size(240, 320), output.Size)
            ' The source's right edge becomes the top: output (x, y) is source (319 - y, x).
            For Each p In {New Point(30, 40), New Point(200, 100), New Point(120, 280), New Point(60, 200)}
                ' For example, output (30, 40) is compared with source (279, 30).
                Dim a = output.GetPixel(p.X, p.Y), b = original.GetPixel(319 - p.Y, p.X)
                ' The red, green and blue differences may add up to at most 60.
                Assert.InRange(Math.Abs(CInt(a.R) - b.R) + Math.Abs(CInt(a.G) - b.G) + Math.Abs(CInt(a.B) - b.B), 0, 60)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ResetButtonsGiveTheDefaults()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormEdit(task)
            form.udCropX.Value = 10
            form.tbBrightness.Value = 80
            form.tbSpeed.Value = 20
            form.tbVolume.Value = 90
            Click(form.btnR90)
            For Each button In {form.btnCropReset, form.btneffectReset, form.btnAudioReset, form.btnRotateReset}
                Click(button)
            Next
            Dim edit = task.EditConfig
            ' Defaults are X 0, the full 320 width, and 50 for brightness, speed and volume.
            Assert.Equal({0, 320, 50, 50, 50}, {edit.Crop.X, edit.Crop.Width, edit.Eq.BrightValue, edit.Tempo.PerCent, edit.Volume.PerCent})
            Assert.Equal(EnumVideoOption.None, edit.Rotation.RotateStyle)
            ' The track bars return to 50 as well.
            Assert.Equal({50L, 50L}, {form.tbBrightness.Value, form.tbVolume.Value})
            Click(form.btnCancel)
        End Using
    End Sub

    <Fact>
    Public Sub CancelLeavesTheEditsAsTheyWere()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        ' Speed 80 is set before the form opens, and the form shows it.
        task.EditConfig.Tempo.PerCent = 80
        Dim srt = Path.Combine(Folder, "clip.srt")
        ' A subtitle file holding one cue, from 0.5 to 1.5 seconds.
        File.WriteAllText(srt, "1" & vbLf & "00:00:00,500 --> 00:00:01,500" & vbLf & "HELLO" & vbLf)
        Using form As New FormEdit(task)
            form.Show()
            Assert.Equal(80, form.tbSpeed.Value)
            form.udCropW.Value = 100
            form.tbSpeed.Value = 30
            Click(form.btnL90)
            task.WatermarksSource.Add(New Watermark("W", task))
            form.txtSubtitle.Text = srt
            ' Setting the subtitle path gives the task a subtitle at once, before OK or Cancel.
            Assert.NotNull(task.Subtitle)
            Click(form.btnCancel)
        End Using
        ' Cancel takes back every change made while the form was open: the watermark, the
        ' subtitle, the speed, the crop and the turn.
        Assert.Empty(task.CustomWatermarks)
        Assert.Null(task.Subtitle)
        Assert.Equal(80, task.EditConfig.Tempo.PerCent)
        Assert.False(task.EditConfig.Crop.IsCrop)
        Assert.Equal(EnumVideoOption.None, task.EditConfig.Rotation.RotateStyle)
    End Sub

End Class
