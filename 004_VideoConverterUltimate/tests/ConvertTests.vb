Imports System.Threading

''' <summary>
''' The convert job: a TaskItem with a real ConvertTask converts through ffmpeg, and the rules of
''' the convert page, its list and ConverterManager.
''' </summary>
Public Class ConvertTests
    Inherits TestMedia

    ''' <summary>
    ''' Dispose restores these by index, so the order here must match indices 0 to 3 there.
    ''' </summary>
    Private ReadOnly _settings As Object() = {AppSettings.ConfirmOnStop, AppSettings.PromptOnComplete, AppSettings.UseProcessorsEnabled, AppSettings.UseProcessorsNum}

    Public Overrides Sub Dispose()
        AppSettings.ConfirmOnStop = _settings(0)
        AppSettings.PromptOnComplete = _settings(1)
        AppSettings.UseProcessorsEnabled = _settings(2)
        AppSettings.UseProcessorsNum = _settings(3)
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub ConvertsToMp4AndMp3()
        ' A two-second clip, which is why the output's duration must fall between 1.8 and 2.2
        ' seconds.
        Dim source = Clip("clip.avi", 2)
        AppSettings.UseProcessorsEnabled = True
        ' The count is a string; with the setting enabled, "1" shows up as " -threads 1" at the
        ' end of the output options.
        AppSettings.UseProcessorsNum = "1"
        ' Each pair is a profile name and the format name and file extension the output must have.
        For Each profileAndFormat In {({"MP4", "mp4"}), ({"MP3", "mp3"})}
            Dim task = ListedTask(source, profileAndFormat(0))
            Dim progress As New List(Of Double)
            ' Progress is sampled at each change; at least one positive value must be seen.
            AddHandler task.ProgressChanged, Sub() progress.Add(task.Progress)
            task.DoConvert()

            Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)
            Assert.EndsWith(" -threads 1", task.Task.OutputOptions)
            Assert.True(progress.Any(Function(p) p > 0))
            Assert.Equal(Path.Combine(Folder, "out", "clip." & profileAndFormat(1)), task.TargetFile)
            ' Probe gives the asked fields in order; ffprobe can list several format names
            ' separated by commas, so the expected one is looked for among them.
            Dim formatAndDuration = Probe(task.TargetFile, "format=format_name,duration")
            Assert.Contains(profileAndFormat(1), formatAndDuration(0).Split(","c))
            ' ffprobe writes a dot as its decimal mark, so the duration is parsed with the
            ' invariant culture.
            Assert.InRange(Double.Parse(formatAndDuration(1), Globalization.CultureInfo.InvariantCulture), 1.8, 2.2)
        Next
    End Sub

    <Fact>
    Public Sub NonMediaIsRefused()
        Dim text = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(text, "not a video")
        Dim media = Clip("clip.avi", 1, "160x120")
        ' A text file fails the media check; the next step shows that AddFiles then drops it.
        Assert.False(TaskItem.CheckMediaInfo(text))

        Using page = NewPage()
            page.AddFiles({text, media})
            Assert.Equal({"clip.avi"}, page.lv_source.ItemsList.Select(Function(i) i.Text))
            ' Only the clip becomes a row and counts as a task.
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
            ' An output folder that does not exist makes StartConvert refuse with a message box.
            AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "missing")
            Dim shown = False
            ' The box is modal, so a timer on the UI thread checks every 200 ms and closes any box
            ' open while StartConvert waits.
            Using closer As New Windows.Forms.Timer With {.Interval = 200}
                AddHandler closer.Tick, Sub()
                                            ' ToList copies the open forms first, because closing
                                            ' a box changes Application.OpenForms during the loop.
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
            ' After the refusal, the row is not left waiting to convert.
            Assert.NotEqual(TaskItem.TaskState.Waiting, page.lv_source.ItemsList(0).TaskItem.ConvertState)
        End Using
    End Sub

    ''' <summary>
    ''' The running item ends without its output, and a stopped item that waits for it never
    ''' converts.
    ''' </summary>
    <Fact>
    Public Sub StopEndsWithoutFinishedOutput()
        ' A 20-second 640x480 source keeps ffmpeg busy long enough to be stopped mid-way; only the
        ' last preset of the profile is kept.
        Dim running = ListedTask(Clip("long.avi", 20, "640x480"), "MP4")
        running.OutProfile.Presets = {running.OutProfile.Presets.Last()}
        Dim queued = ListedTask(Clip("short.avi", 1, "160x120"), "MP4")
        ' Each DoConvert runs on its own thread, so the test thread can watch both and stop them.
        Dim workers = {running, queued}.Select(Function(t) New Thread(Sub() t.DoConvert())).ToList()
        workers(0).Start()
        ' Progress above zero shows the first conversion has begun; 30 seconds is the limit.
        Assert.True(SpinWait.SpinUntil(Function() running.Progress > 0, 30000))
        workers(1).Start()
        Assert.True(SpinWait.SpinUntil(Function() queued.ConvertState = TaskItem.TaskState.Waiting, 30000))
        ' The waiting item is stopped before the running one.
        queued.StopConvert()
        running.StopConvert()
        ' Each thread gets up to 30 seconds to end; All stops at the first Join that times out.
        Assert.True(workers.All(Function(w) w.Join(30000)))

        For Each task In {running, queued}
            Assert.Equal(TaskItem.TaskState.ConvertFailed, task.ConvertState)
            Assert.False(File.Exists(task.TargetFile))
        Next
    End Sub

    <Fact>
    Public Sub FailedConversionLeavesNoFile()
        Dim task = ListedTask(Clip("clip.avi", 1, "160x120"), "MP4")
        ' libx264 refuses an odd frame size once the output file is open.
        task.OutProfile.Presets(0).Video.Width = "161"
        ' Both dimensions are odd: 161 by 121.
        task.OutProfile.Presets(0).Video.Height = "121"
        task.DoConvert()
        Assert.Equal(TaskItem.TaskState.ConvertFailed, task.ConvertState)
        Assert.False(File.Exists(task.TargetFile))
    End Sub

    ''' <summary>
    ''' A video row shows a frame of its source as its thumbnail; an audio row keeps the blank one.
    ''' </summary>
    <Fact>
    Public Sub VideoRowShowsAFrameOfItsSource()
        Using page = NewPage()
            ' The -vn option makes the second clip sound only, so its row is an audio row.
            page.AddFiles({Clip("clip.avi", 1, "160x120"), Clip("sound.m4a", 1, options:="-vn")})
            Dim video = page.lv_source.ItemsList(0), audio = page.lv_source.ItemsList(1)
            ' The thumbnail arrives later, so messages are pumped until the first row shows an
            ' image.
            Assert.True(PumpUntil(Function() video.imgThumb.Image IsNot Nothing))
            Assert.Same(video.TaskItem.Thumb, video.imgThumb.Image)
            ' The thumbnail keeps the source's frame size of 160x120.
            Assert.Equal(New Size(160, 120), video.TaskItem.Thumb.Size)
            Assert.True(audio.TaskItem.IsAudio)
            Assert.Null(audio.TaskItem.Thumb)
        End Using
    End Sub

    ''' <summary>
    ''' With ConfirmOnStop, Stop asks first and Cancel keeps the run; with PromptOnComplete a run that
    ''' completes is told, one that the user stopped is not.
    ''' </summary>
    <Fact>
    Public Sub StopAsksFirstAndOnlyAnUnstoppedRunIsToldComplete()
        AppSettings.ConfirmOnStop = True
        AppSettings.PromptOnComplete = True
        ' Dialogs mask the main window; made first, its own convert page is not the one converting.
        Assert.NotNull(FormMain.Instance)
        Using page = NewPage()
            page.AddFiles({Clip("clip.avi", 1, "160x120")})
            Dim task = page.lv_source.ItemsList(0).TaskItem
            ' The Stop button is the one in the page's only FlowLayoutPanel whose text is the
            ' current language's btnStop text.
            Dim btnStop = page.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().Single(Function(b) b.Text = AppCore.AppLang.GetLang("btnStop"))
            Dim told = 0
            Dim checkerShown = True
            ' checkerShown starts True, so the False asserted below proves a box was shown with
            ' its check box hidden; Cancel is then pressed.
            Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                                 checkerShown = box.chkMsg.Visible
                                                 box.btnCancel.PerformClick()
                                             End Sub)
            Click(btnStop)
            Assert.False(task.Stopped)
            Assert.False(checkerShown)

            ' A completed run shows one box, which the handler counts and closes with OK.
            ConverterManager.Instance.StartConvert()
            Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                                 told += 1
                                                 box.btnOK.PerformClick()
                                             End Sub)
            Assert.True(PumpUntil(Function() told = 1))
            Assert.Equal(TaskItem.TaskState.ConvertSuccessful, task.ConvertState)

            ' This handler answers OK to the stop question, so the click below stops the run.
            ConverterManager.Instance.StartConvert()
            Dialogs.WhenShown(Of FormMsgBox)(Sub(box) box.btnOK.PerformClick())
            Click(btnStop)
            Assert.True(task.Stopped)
            Assert.True(PumpUntil(Function() Not ConverterManager.IsConverting))
            ' A completion message should not come, so up to 2000 ms are allowed for one; told
            ' staying at 1 shows the stopped run was not told.
            Using Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                                       told += 1
                                                       box.btnOK.PerformClick()
                                                   End Sub)
                PumpUntil(Function() told = 2, 2000)
            End Using
            Assert.Equal(1, told)
        End Using
    End Sub

    <Fact>
    Public Sub SetItemNameNumbersDuplicates()
        Using page = NewPage()
            For i = 1 To 3
                ' The same path is added three times: each clash adds "(2)" to the clashing name,
                ' so the third "x.mp4" becomes "x.mp4(2)", which clashes too and becomes
                ' "x.mp4(2)(2)".
                page.lv_source.AddItem(Path.Combine(Folder, "a", "x.mp4"))
            Next
            Dim items = page.lv_source.ItemsList
            Assert.Equal({"x.mp4", "x.mp4(2)", "x.mp4(2)(2)"}, items.Select(Function(i) i.Text))
            ' A row renamed to its own name does not clash with itself.
            Assert.Equal("x.mp4(2)", page.lv_source.SetItemName("x.mp4(2)", items(1)))
            ' After clearing, the name is free again and the row comes first.
            page.lv_source.ClearItems()
            page.lv_source.AddItem(Path.Combine(Folder, "a", "x.mp4"))
            ' items is the list itself, not a copy, so it shows the clearing: one row is left,
            ' named without a number.
            Assert.Equal("x.mp4", items.Single().Text)
            Assert.Equal(0, items.Single().Top)
        End Using
    End Sub

    <Fact>
    Public Sub ARowThatGetsTheFocusIsTheOnlySelectedOne()
        Using page = NewPage()
            For Each name In {"a.mp4", "b.mp4", "c.mp4"}
                page.lv_source.AddItem(Path.Combine(Folder, name))
            Next
            Dim items = page.lv_source.ItemsList
            ' A click on the first row focuses it, then a button of the third row (its size
            ' dialog) takes the focus.
            Raise(items(0), "OnEnter", EventArgs.Empty)
            ' After both rows have had the focus, only the third is selected.
            Raise(items(2), "OnEnter", EventArgs.Empty)

            Assert.Same(items(2), page.lv_source.SelectedItem)
            ' Only the selected row has the light blue highlight; the others are white.
            Assert.Equal({Color.White, Color.White, Color.FromArgb(232, 246, 253)}, items.Select(Function(i) i.BackColor))
            ' Removing the selected row selects the first one left, and the last one leaves none.
            Dim first = items(0)
            Click(items(2).btnRemove)
            ' The row that was first is the first one left.
            Assert.Same(first, page.lv_source.SelectedItem)
            Click(items(1).btnRemove)
            Click(items(0).btnRemove)
            ' With no rows left, nothing is selected.
            Assert.Null(page.lv_source.SelectedItem)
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
            ' Item 0 moves up and item 1 moves down, so moving the first row up and the last row
            ' down changes nothing.
            first.ContextMenuStrip.Items(0).PerformClick()
            last.ContextMenuStrip.Items(1).PerformClick()
            Assert.Equal({"a.mp4", "b.mp4", "c.mp4"}, items.Select(Function(i) i.Text))

            ' Moving a down gives b, a, c; moving c up then gives b, c, a.
            first.ContextMenuStrip.Items(1).PerformClick()
            last.ContextMenuStrip.Items(0).PerformClick()
            Assert.Equal({"b.mp4", "c.mp4", "a.mp4"}, items.Select(Function(i) i.Text))
            ' Rows are 110 pixels apart, so their Top values follow the new order.
            Assert.Equal({0, 110, 220}, items.Select(Function(i) i.Top))
        End Using
    End Sub

End Class
