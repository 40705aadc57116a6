Imports System.Diagnostics
Imports System.Globalization
Imports ProfileManager

''' <summary>
''' The trim job: segments chosen in FormTrim reach the task that converts, which keeps or cuts
''' them out; and the rules of the start and stop boxes.
''' </summary>
Public Class TrimTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "TrimTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _savedOutput As String = AppSettings.OutputDirectory_Convert

    Public Sub New()
        Directory.CreateDirectory(_dir)
        AppSettings.OutputDirectory_Convert = _dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettings.OutputDirectory_Convert = _savedOutput
        Directory.Delete(_dir, True)
    End Sub

    Friend Shared Function Run(program As String, args As String) As String
        Dim psi As New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>
    ''' The task of a 10 s 320x240 source with sound, as the convert page lists it, to convert to MP4.
    ''' </summary>
    Friend Shared Function NewTask(dir As String) As TaskItem
        Dim file = Path.Combine(dir, "clip.avi")
        Run("ffmpeg", "-v error -y -f lavfi -i testsrc=size=320x240:rate=25:duration=10 -f lavfi -i sine=duration=10 -c:v mpeg4 -c:a aac """ & file & """")
        Dim page As New ConvertTabPage With {.ConvertStatusBar = New ConvertStatusBar}
        page.CreateControl()
        page.AddFiles({file})

        Dim task = page.lv_source.ItemsList.Single().TaskItem
        Using reader As New StringReader(Documents.profile)
            task.OutProfile = CType(New Xml.Serialization.XmlSerializer(GetType(XmlProfiles)).Deserialize(reader), XmlProfiles).Profiles.First(Function(p) p.Name = "MP4")
        End Using
        Return task
    End Function

    Friend Shared Function Probe(file As String, entries As String) As String
        Return Run("ffprobe", "-v error -show_entries " & entries & " -of default=nw=1:nk=1 """ & file & """").Trim()
    End Function

    ''' <summary>Runs a control's protected On... method, as a click or key on it does.</summary>
    Friend Shared Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Adds the segment start-stop (milliseconds) in FormTrim with the given style and closes it.</summary>
    Private Shared Sub TrimIn(task As TaskItem, start As Long, [stop] As Long, style As Integer, button As Func(Of FormTrim, Control))
        Using form As New FormTrim(task)
            form.UpDownTrimStart.Value = start
            form.UpDownTrimStop.Value = [stop]
            Raise(form.btnTrimAddTrim, "OnClick", EventArgs.Empty)
            form.cmbTrimPreferences.SelectedIndex = style
            Raise(button(form), "OnClick", EventArgs.Empty)
        End Using
    End Sub

    Private Function ConvertedSeconds(task As TaskItem) As Double
        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
        Return Double.Parse(Probe(task.TargetFile, "format=duration"), CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub KeptSegmentIsTheOutput()
        Dim task = NewTask(_dir)
        TrimIn(task, 2000, 5000, 0, Function(f) f.btnOK)
        Assert.Equal("00:00:02-00:00:05", task.ClipText)
        Assert.InRange(ConvertedSeconds(task), 2.9, 3.1)
    End Sub

    <Fact>
    Public Sub RemovedSegmentIsCutOut()
        Dim task = NewTask(_dir)
        TrimIn(task, 2000, 5000, 1, Function(f) f.btnOK)
        Assert.InRange(ConvertedSeconds(task), 6.9, 7.1)
    End Sub

    <Fact>
    Public Sub CancelDropsTheSegments()
        Dim task = NewTask(_dir)
        TrimIn(task, 2000, 5000, 0, Function(f) f.btnCancel)
        Assert.Null(task.ClipText)
        Assert.InRange(ConvertedSeconds(task), 9.9, 10.1)
    End Sub

    <Fact>
    Public Sub StartAfterStopGivesTheSameSegment()
        Dim task = NewTask(_dir)
        TrimIn(task, 5000, 2000, 0, Function(f) f.btnOK)
        Assert.Equal("00:00:02-00:00:05", task.ClipText)
    End Sub

    ''' <summary>
    ''' The boxes hold milliseconds and show and read whole seconds; Reset puts them back on the whole
    ''' source and keeps both Keep and Remove to choose from.
    ''' </summary>
    <Fact>
    Public Sub TimeBoxesShowSecondsOfTheirMilliseconds()
        Dim task = NewTask(_dir)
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

            Raise(form.btnReset, "OnClick", EventArgs.Empty)
            Assert.Equal({"00:00:00", "00:00:10"}, {start.Text, [stop].Text})
            Assert.Equal({"Keep", "Remove"}, form.cmbTrimPreferences.Items.Cast(Of String)())
            Assert.Equal(0, form.cmbTrimPreferences.SelectedIndex)
            form.Close()
        End Using
    End Sub

End Class
