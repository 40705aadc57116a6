Imports System.Threading

''' <summary>
''' The convert job: a TaskItem with a real ConvertTask converts through ffmpeg, and the rules of
''' the convert page, its list and ConverterManager.
''' </summary>
Public Class ConvertTests
    Inherits TestMedia

    <Fact>
    Public Sub ConvertsToMp4AndMp3()
        Dim source = Clip("clip.avi", 2)
        For Each profileAndFormat In {({"MP4", "mp4"}), ({"MP3", "mp3"})}
            Dim task = ListedTask(source, profileAndFormat(0))
            Dim progress As New List(Of Double)
            AddHandler task.ProgressChanged, Sub() progress.Add(task.Progress)
            task.DoConvert()

            Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
            Assert.True(progress.Any(Function(p) p > 0))
            Assert.Equal(Path.Combine(Folder, "out", "clip." & profileAndFormat(1)), task.TargetFile)
            Dim formatAndDuration = Probe(task.TargetFile, "format=format_name,duration")
            Assert.Contains(profileAndFormat(1), formatAndDuration(0).Split(","c))
            Assert.InRange(Double.Parse(formatAndDuration(1), Globalization.CultureInfo.InvariantCulture), 1.8, 2.2)
        Next
    End Sub

    <Fact>
    Public Sub NonMediaIsRefused()
        Dim text = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(text, "not a video")
        Dim media = Clip("clip.avi", 1, "160x120")
        Assert.False(TaskItem.CheckMediaInfo(text))

        Using page = NewPage()
            page.AddFiles({text, media})
            Assert.Equal({"clip.avi"}, page.lv_source.ItemsList.Select(Function(i) i.Text))
            Assert.Equal(1, page.ConvertStatusBar.TaskCount)
        End Using
    End Sub

    <Fact>
    Public Sub StartConvertRefusesEmptyListAndBadFolder()
        Using page = NewPage()
            ' An empty list returns without a message.
            ConverterManager.Instance.StartConvert()
            Assert.False(ConverterManager.IsConverting)

            page.AddFiles({Clip("clip.avi", 1, "160x120")})
            AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "missing")
            Dim shown = False
            Using closer As New Windows.Forms.Timer With {.Interval = 200}
                AddHandler closer.Tick, Sub()
                                            For Each box In Application.OpenForms.OfType(Of FormMsgBox)().ToList()
                                                shown = True
                                                box.Close()
                                            Next
                                        End Sub
                closer.Start()
                ConverterManager.Instance.StartConvert()
            End Using
            Assert.True(shown)
            Assert.False(ConverterManager.IsConverting)
            Assert.NotEqual(TaskItem.TaskState.Waiting, page.lv_source.ItemsList(0).TaskItem.ConvertState)
        End Using
    End Sub

    ''' <summary>
    ''' The running item ends without its output, and a stopped item that waits for it never
    ''' converts.
    ''' </summary>
    <Fact>
    Public Sub StopEndsWithoutFinishedOutput()
        Dim running = ListedTask(Clip("long.avi", 20, "640x480"), "MP4")
        running.OutProfile.Presets = {running.OutProfile.Presets.Last()}
        Dim queued = ListedTask(Clip("short.avi", 1, "160x120"), "MP4")
        Dim workers = {running, queued}.Select(Function(t) New Thread(Sub() t.DoConvert())).ToList()
        workers(0).Start()
        Assert.True(SpinWait.SpinUntil(Function() running.Progress > 0, 30000))
        workers(1).Start()
        Assert.True(SpinWait.SpinUntil(Function() queued.ConvertState = TaskItem.TaskState.Waiting, 30000))
        queued.StopConvert()
        running.StopConvert()
        Assert.True(workers.All(Function(w) w.Join(30000)))

        For Each task In {running, queued}
            Assert.Equal(TaskItem.TaskState.ConvertFailed, task.ConvertState)
            Assert.False(File.Exists(task.TargetFile))
        Next
    End Sub

    <Fact>
    Public Sub SetItemNameNumbersDuplicates()
        Using page = NewPage()
            For i = 1 To 3
                page.lv_source.AddItem(Path.Combine(Folder, "a", "x.mp4"))
            Next
            Dim items = page.lv_source.ItemsList
            Assert.Equal({"x.mp4", "x.mp4(2)", "x.mp4(2)(2)"}, items.Select(Function(i) i.Text))
            ' A row renamed to its own name does not clash with itself.
            Assert.Equal("x.mp4(2)", page.lv_source.SetItemName("x.mp4(2)", items(1)))
        End Using
    End Sub

    <Fact>
    Public Sub MoveUpAndDownStopAtTheEnds()
        Using page = NewPage()
            For Each name In {"a.mp4", "b.mp4", "c.mp4"}
                page.lv_source.AddItem(Path.Combine(Folder, name))
            Next
            Dim items = page.lv_source.ItemsList
            Dim first = items(0), last = items(2)
            first.ContextMenuStrip.Items(0).PerformClick()
            last.ContextMenuStrip.Items(1).PerformClick()
            Assert.Equal({"a.mp4", "b.mp4", "c.mp4"}, items.Select(Function(i) i.Text))

            first.ContextMenuStrip.Items(1).PerformClick()
            last.ContextMenuStrip.Items(0).PerformClick()
            Assert.Equal({"b.mp4", "c.mp4", "a.mp4"}, items.Select(Function(i) i.Text))
            Assert.Equal({0, 110, 220}, items.Select(Function(i) i.Top))
        End Using
    End Sub

End Class
