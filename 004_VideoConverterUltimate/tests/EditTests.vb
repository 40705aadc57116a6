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
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormEdit(task)
            form.udCropW.Value = 160
            form.udCropH.Value = 120
            Click(form.btnR90)
            Click(form.btnOK)
        End Using
        Using form As New FormEdit(task)
            form.tbSpeed.Value = 100
            Click(form.btnOK)
        End Using
        task.DoConvert()


        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        Dim sizeAndDuration = Probe(task.TargetFile, "stream=width,height:format=duration")
        Assert.Equal({"120", "160"}, sizeAndDuration.Take(2))
        Assert.InRange(Double.Parse(sizeAndDuration.Last(), CultureInfo.InvariantCulture), 4.8, 5.2)
    End Sub

    <Fact>
    Public Sub FullFrameCropIsDropped()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormEdit(task)
            Assert.True(task.EditConfig.Crop.IsCrop)
            Assert.Equal({320, 240}, {form.udCropW.Value, form.udCropH.Value})
            Click(form.btnOK)
        End Using
        Assert.False(task.EditConfig.Crop.IsCrop)
    End Sub

    ''' <summary>
    ''' Each button gives one rotation: both 90 degree buttons turn the same rotation on and off, and
    ''' a flip unchecked leaves the other one.
    ''' </summary>
    <Fact>
    Public Sub EachRotateButtonGivesOneRotation()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormEdit(task)
            Dim steps = {
                (form.btnL90, EnumVideoOption.RotateMode3), (form.btnL90, EnumVideoOption.None),
                (form.btnR90, EnumVideoOption.RotateMode3), (form.btnRotateH180, EnumVideoOption.Rotate180),
                (form.btnRotateV180, EnumVideoOption.RotateMode2), (form.btnR90, EnumVideoOption.RotateMode2),
                (form.btnRotateH180, EnumVideoOption.RotateMode1), (form.btnRotateV180, EnumVideoOption.None)}
            For Each [step] In steps
                Click([step].Item1)
                Assert.Equal([step].Item2, task.EditConfig.Rotation.RotateStyle)
            Next
            Click(form.btnRotateH180)
            Assert.Equal({False, True, False}, {form.btnR90.Checked, form.btnRotateH180.Checked, form.btnRotateV180.Checked})
            Click(form.btnCancel)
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
            Assert.Equal({0, 320, 50, 50, 50}, {edit.Crop.X, edit.Crop.Width, edit.Eq.BrightValue, edit.Tempo.PerCent, edit.Volume.PerCent})
            Assert.Equal(EnumVideoOption.None, edit.Rotation.RotateStyle)
            Assert.Equal({50L, 50L}, {form.tbBrightness.Value, form.tbVolume.Value})
            Click(form.btnCancel)
        End Using
    End Sub

    <Fact>
    Public Sub CancelLeavesTheEditsAsTheyWere()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        task.EditConfig.Tempo.PerCent = 80
        Using form As New FormEdit(task)
            form.Show()
            Assert.Equal(80, form.tbSpeed.Value)
            form.udCropW.Value = 100
            form.tbSpeed.Value = 30
            Click(form.btnL90)
            Click(form.btnCancel)
        End Using
        Assert.Equal(80, task.EditConfig.Tempo.PerCent)
        Assert.False(task.EditConfig.Crop.IsCrop)
        Assert.Equal(EnumVideoOption.None, task.EditConfig.Rotation.RotateStyle)
    End Sub

End Class
