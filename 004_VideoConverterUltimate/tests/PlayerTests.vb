Imports VideoConverterUltimate.MediaPlayer

''' <summary>
''' The preview and snapshot job: FormPlayer shows a task's frames through PlayerService and a
''' snapshot lands in the snapshot folder; then the rules of seeking, looping and stopping.
''' </summary>
Public Class PlayerTests
    Inherits TestMedia

    Private ReadOnly _form As New FormPlayer()

    Public Sub New()
        _form.PlayTask = NewTask(Clip("clip.avi", 2, sound:=False, options:="-q:v 2"), LoadProfile("MP4"))
    End Sub

    Public Overrides Sub Dispose()
        _form.Dispose()
        MyBase.Dispose()
    End Sub

    Private ReadOnly Property Player As Zenvitor.Media.FFMpeg.VideoPlayClass
        Get
            Return PlayerService.GetVideoPlayClass(New PlayerComponents(_form.picPlayer))
        End Get
    End Property

    ''' <summary>Runs the window's messages until condition holds, for at most five seconds.</summary>
    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim clock = Diagnostics.Stopwatch.StartNew()
        While Not condition() AndAlso clock.ElapsedMilliseconds < 5000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

    <Fact>
    Public Sub PlayerShowsFramesAndTakesASnapshot()
        Dim snapshots = Path.Combine(Folder, "snapshots")
        Dim saved = AppSettings.OutputDirectory_SnapShot
        AppSettings.OutputDirectory_SnapShot = snapshots
        Try
            Assert.NotNull(_form.picPlayer.Image)
            _form.Show()
            Assert.True(WaitFor(Function() Player.IsPlaying AndAlso Player.Position > 0.3))
            Assert.True(_form.btnPlay.Checked)
            Click(_form.btnPlay)
            Assert.False(Player.IsPlaying)
            Click(_form.btnScreenshot)
            Dim snapshot = Directory.GetFiles(snapshots, "*.png").Single()
            Using image = Drawing.Image.FromFile(snapshot)
                Assert.Equal(New Size(320, 240), image.Size)
            End Using
        Finally
            AppSettings.OutputDirectory_SnapShot = saved
        End Try
    End Sub

    ''' <summary>
    ''' Closed by the user, a modal player ends its dialog, so its owner works again; its play
    ''' button and time are whole in the grown bar. A modeless player is only hidden.
    ''' </summary>
    <Fact>
    Public Sub ModalPlayerClosedByTheUserEndsItsDialogAndAModelessOneHides()
        Dim closed = False
        AddHandler _form.FormClosed, Sub() closed = True
        Dim bounds As Rectangle, timeFits As Boolean
        Dialogs.WhenShown(Of FormPlayer)(Sub(player)
                                             bounds = player.btnPlay.Bounds
                                             timeFits = player.lblTotalTime.PreferredWidth <= player.lblTotalTime.Width
                                             player.Close()
                                         End Sub)
        _form.ShowDialog()
        Assert.True(closed)
        Assert.Equal(New Rectangle(232, 42, 35, 35), bounds)
        Assert.True(timeFits)
        closed = False
        _form.Show()
        _form.Close()
        Assert.False(closed)
        Assert.False(_form.IsDisposed)
        Assert.False(_form.Visible)
    End Sub

    <Fact>
    Public Sub SeekingStaysWithinTheInput()
        ' Next and previous move by five seconds, more than the two the clip lasts.
        Click(_form.btnNext)
        Assert.Equal(Player.Duration, Player.Position)
        Click(_form.btnPre)
        Assert.Equal(0, Player.Position)
    End Sub

    <Fact>
    Public Sub PlayingStopsAtTheEndUnlessItLoops()
        _form.Show()
        Player.Seek(1.6)
        Assert.True(WaitFor(Function() Not Player.IsPlaying))
        Assert.True(WaitFor(Function() Not _form.btnPlay.Checked))
        ' At the very end a snapshot still gets the last frame.
        Assert.True(File.Exists(PlayerService.TakeSnapshot(New PlayerComponents(_form.picPlayer), Folder)))

        Player.IsLoop = True
        Player.Seek(1.6)
        _form.btnPlay.Checked = True
        Assert.True(WaitFor(Function() Player.Position < 1))
        Assert.True(Player.IsPlaying)
    End Sub

    <Fact>
    Public Sub StopGoesBackToTheStartAndClearingTakesTheFrameAway()
        _form.Show()
        Assert.True(WaitFor(Function() Player.Position > 0.3))
        PlayerService.participant_Operate(_form, New EventPlayerOperateTask(PlayerCmd.StopPreview))
        Assert.False(Player.IsPlaying)
        Assert.False(_form.btnPlay.Checked)
        Assert.Equal(0, Player.Position)
        PlayerService.participant_clearPreview()
        Assert.Null(_form.picPlayer.Image)
    End Sub

End Class
