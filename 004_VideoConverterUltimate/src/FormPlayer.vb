Imports System.IO
Imports VideoConverterUltimate.upgrade
Imports System.Reactive.Linq
Imports cms = VideoConverterUltimate.FileOperationHelperManager.ConflictModeState
Imports VideoConverterUltimate.GlassInterop
Imports VideoConverterUltimate.MediaPlayer
Partial Public Class FormPlayer
    Private _playTask As TaskItem

    ''' <summary>
    ''' The task to play: its converted file once that exists, else its source.
    ''' </summary>
    Public Property PlayTask As TaskItem
        Get
            Return _playTask
        End Get
        Set(value As TaskItem)
            _playTask = value
            Text = value?.Name
            PlayerService.SetTask(New PlayerComponents(picPlayer), value)
            If value IsNot Nothing AndAlso File.Exists(value.TargetFile) Then
                PlayerService.SetParameters(New PlayerComponents(picPlayer), New Apowersoft.Media.FFMpeg.ConvertTask(value.TargetFile))
            End If
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        PlayerService.Register(New PlayerComponents(picPlayer) With {.ChkStart = btnPlay, .BtnPrev = btnPre, .BtnNext = btnNext, .TrackProgress = tbProgressBar, .lblTotalTime = lblTotalTime})
    End Sub

    Private Sub LoadSkins()
        Me.picPlayer.BackColor = SkinsManager.BackColor1
        Me.tbProgressBar.BackColor = SkinsManager.BackColor1
        ' The played part and the thumb in the time's colour, so they show on the dark bar.
        Me.tbProgressBar.ForeColor = Me.lblTotalTime.ForeColor


    End Sub

    Private Sub UpdateLanguage()

    End Sub

    ''' <summary>
    ''' The picture below the caption; the bottom bar: snapshot, folder and time above the position
    ''' bar and the play buttons.
    ''' </summary>
    Private Sub UpdateLayout()
        Padding = New Padding(1, 32, 1, 1)
        ' In front, the picture fills what the bar leaves.
        picPlayer.BringToFront()
        ' The play button, anchored left only, keeps its designer place as the panel grows.
        btnPlay.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        pnlplayControl.Height = 95
        pnlBottom.Height = pnlplayControl.Height + 50
        ' The time is as wide as "00:00:00/00:00:00", at the panel's right.
        lblTotalTime.AutoSize = True
        lblTotalTime.Left = pnlBottom.Width - lblTotalTime.Width - 12
        tbProgressBar.Visible = True
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Skins are applied before MyBase.OnLoad, so Load handlers see the skinned colors.
        LoadSkins()
        UpdateLayout()

        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
    End Sub

    ''' <summary>
    ''' The task plays while the window shows.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If PlayTask IsNot Nothing Then PlayerService.SetPlay(New PlayerComponents(picPlayer), Visible)
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' A user close of a shown modeless player only hides the window: it is cancelled here,
        ' before it happens, so the FormClosing handlers are skipped and no FormClosed follows. A
        ' modal player closes, so that its owner is enabled again, as does any other close.
        If Me.Visible AndAlso e.CloseReason = CloseReason.UserClosing AndAlso Not Me.Modal Then
            e.Cancel = True
            Me.Hide()
        Else
            MyBase.OnFormClosing(e)
        End If


    End Sub

    Private Sub btnFullScreen_CheckedChanged(sender As Object, e As EventArgs) Handles btnFullScreen.CheckedChanged



        Me.OnFullScreen(btnFullScreen.Checked)


    End Sub

    ''' <summary>
    ''' Saves the frame on show in the snapshot folder, by default a folder in the pictures folder.
    ''' </summary>
    Private Sub btnScreenshot_Click(sender As Object, e As EventArgs) Handles btnScreenshot.Click
        Dim folder = AppSettings.OutputDirectory_SnapShot
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), AppInfo.ProductName)
        PlayerService.TakeSnapshot(New PlayerComponents(picPlayer), folder)
    End Sub


    Private Sub btnOpenFolder_Click(sender As Object, e As EventArgs) Handles btnOpenFolder.Click
        Try
            ' Any failure, such as PlayTask being Nothing or a path with invalid characters, is
            ' swallowed and no folder opens.
            Dim targetFolder = System.IO.Path.GetDirectoryName(Me.PlayTask.TargetFile)
            If Not String.IsNullOrEmpty(targetFolder) AndAlso System.IO.Directory.Exists(targetFolder) Then
                Dim info = New System.IO.DirectoryInfo(targetFolder)
                ' Process.Start can return Nothing here; Using accepts Nothing and otherwise
                ' releases the process handle.
                Using pro = Process.Start(info.FullName)

                End Using
            End If
        Catch
        End Try
    End Sub


End Class
