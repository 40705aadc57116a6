Imports System.Globalization

''' <summary>
''' The trim job: segments chosen in FormTrim reach the task that converts, which keeps or cuts
''' them out; and the rules of the start and stop boxes.
''' </summary>
Public Class TrimTests
    Inherits TestMedia

    ''' <summary>Adds the segment start-stop (milliseconds) in FormTrim with the given style and closes it.</summary>
    Private Shared Sub TrimIn(task As TaskItem, start As Long, [stop] As Long, style As Integer, button As Func(Of FormTrim, Control))
        Using form As New FormTrim(task)
            form.UpDownTrimStart.Value = start
            form.UpDownTrimStop.Value = [stop]
            Click(form.btnTrimAddTrim)
            form.cmbTrimPreferences.SelectedIndex = style
            Click(button(form))
        End Using
    End Sub

    Private Function ConvertedSeconds(task As TaskItem) As Double
        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        Return Double.Parse(Probe(task.TargetFile, "format=duration").Single(), CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub KeptSegmentIsTheOutput()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        TrimIn(task, 2000, 5000, 0, Function(f) f.btnOK)
        Assert.Equal("00:00:02-00:00:05", task.ClipText)
        Assert.InRange(ConvertedSeconds(task), 2.9, 3.1)
    End Sub

    <Fact>
    Public Sub RemovedSegmentIsCutOut()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        TrimIn(task, 2000, 5000, 1, Function(f) f.btnOK)
        ' Opened again, the form shows the saved segment and Remove, and OK keeps them.
        Using form As New FormTrim(task)
            Assert.Equal({2000L, 5000L}, {form.UpDownTrimStart.Value, form.UpDownTrimStop.Value})
            Assert.Equal(1, form.cmbTrimPreferences.SelectedIndex)
            Click(form.btnOK)
        End Using
        Assert.InRange(ConvertedSeconds(task), 6.9, 7.1)
    End Sub

    <Fact>
    Public Sub TrimPlayerPlaysAndSeeks()
        Dim task = ListedTask(Clip("clip.avi", 10, "160x120"), "MP4")
        Using form As New FormTrim(task)
            form.Show()
            Dim components As New MediaPlayer.PlayerComponents(form.picPlayer)
            Assert.True(PumpUntil(Function() If(MediaPlayer.PlayerService.GetVideoPlayClass(components)?.Duration, 0) > 0))
            Dim player = MediaPlayer.PlayerService.GetVideoPlayClass(components)
            Click(form.btnNext)
            Assert.Equal(5, player.Position)
            Click(form.btnPre)
            Assert.Equal(0, player.Position)
            form.btnPlay.Checked = True
            Assert.True(PumpUntil(Function() player.Position > 0.3))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CancelDropsTheSegments()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        TrimIn(task, 2000, 5000, 0, Function(f) f.btnCancel)
        Assert.Null(task.ClipText)
        Assert.InRange(ConvertedSeconds(task), 9.9, 10.1)
    End Sub

    ''' <summary>
    ''' The row shows the length that the trim keeps, and a custom size is spread over it.
    ''' </summary>
    <Fact>
    Public Sub RowShowsTheTrimmedLengthThatTheSizeIsSpreadOver()
        Dim row = ListedRow(Clip("clip.avi", 10), "MP4")
        Dialogs.WhenShown(Of FormTrim)(Sub(form)
                                           form.UpDownTrimStart.Value = 2000
                                           form.UpDownTrimStop.Value = 5000
                                           Click(form.btnTrimAddTrim)
                                           Click(form.btnOK)
                                       End Sub)
        Click(row.btnTrim)
        Assert.Equal("00:00:03", row.lbOutDuration.Text)
        Using size As New FormConvertSizeLimit(row.TaskItem)
            Assert.Equal(UtilTool.ConvertToMBFromBitRate(102400 + 128, 3), size.CustomSizeMax, 3)
        End Using
    End Sub

    <Fact>
    Public Sub StartAfterStopGivesTheSameSegment()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        TrimIn(task, 5000, 2000, 0, Function(f) f.btnOK)
        Assert.Equal("00:00:02-00:00:05", task.ClipText)
    End Sub

    ''' <summary>
    ''' The boxes hold milliseconds and show and read whole seconds; Reset puts them back on the whole
    ''' source and keeps both Keep and Remove to choose from.
    ''' </summary>
    <Fact>
    Public Sub TimeBoxesShowSecondsOfTheirMilliseconds()
        Dim task = ListedTask(Clip("clip.avi", 10), "MP4")
        Using form As New FormTrim(task)
            form.Show()
            Dim start = form.UpDownTrimStart.Controls(0), [stop] = form.UpDownTrimStop.Controls(0)
            Assert.Equal("00:00:10", [stop].Text)
            start.Text = "00:01:05"
            Raise(start, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
            Assert.Equal(65000, form.UpDownTrimStart.Value)
            Assert.Equal(TimeSpan.FromSeconds(65), task.StartTime)
            start.Text = "1:05"
            Raise(start, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("00:01:05", start.Text)

            Click(form.btnReset)
            Assert.Equal({"00:00:00", "00:00:10"}, {start.Text, [stop].Text})
            Assert.Equal({"Keep", "Remove"}, form.cmbTrimPreferences.Items.Cast(Of String)())
            Assert.Equal(0, form.cmbTrimPreferences.SelectedIndex)
            form.Close()
        End Using
    End Sub

End Class
