' Edits trim segments for a conversion task, showing the task's start and stop times as
' millisecond values in two boxes and collecting segments in a clip list. Each change to that list
' is copied into the FFMpeg task's CutClips, together with a Keep or Remove style chosen in a
' combo box. Construction resets the form to the whole source and then restores the task's saved
' segments. The player gets its source only after both the form is shown and the background
' preparation finishes, which two flags track. OK saves the FFMpeg task and copies the clip text
' and the Keep/Remove choice back to the task item.
Imports System.Reactive.Linq
Imports System.Reactive.Disposables
Imports System.ComponentModel
Imports Apowersoft.Media.FFMpeg
Imports PublicUntility.Helper
Imports PublicUntility.MoveHit
Imports VideoConverterUltimate.MediaPlayer

Public Class FormTrim

#Region "Member variables"
    Public Property ConvertTask As TaskItem
    ''' <summary>
    ''' The FFMpeg task behind ConvertTask; its CutClips is replaced with a fresh array from clips
    ''' after every change to the list.
    ''' </summary>
    Private Property EditTask As Apowersoft.Media.FFMpeg.ConvertTask
    ''' <summary>
    ''' The segments added so far.
    ''' </summary>
    Private ReadOnly clips As New ClipRangeList

    Private Shared ReadOnly AnotarLogger As log4net.ILog = log4net.LogManager.GetLogger(GetType(FormTrim))

#End Region

#Region "Boilerplate"
    Public Sub New(ByVal editTask_ As TaskItem)
        Me.ConvertTask = editTask_
        ' Both tasks are assigned before BindingControlData, which reads them.
        Me.EditTask = ConvertTask.Task
        InitializeComponent()
        LoadSkins()
        ' Links picPlayer to the play, previous, next and progress controls.
        PlayerService.Register(New PlayerComponents(picPlayer) With {.ChkStart = btnPlay, .BtnPrev = btnPre, .BtnNext = btnNext, .TrackProgress = tbProgressBar})
        BindingControlData()
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Both flags are set on the UI thread, so RefreshPlayer runs exactly once, from whichever of
    ''' OnShown and PrepareClipsCompleted finishes second.
    ''' </summary>
    Private _shownDone As Boolean = False
    Private _clipsDone As Boolean = False

    Private Sub BindingControlData()
        AddHandler tbProgressBar.ValueChanged, AddressOf Me.tbProgressBar_ValueChanged
        AddHandler tbProgressBar.ValueChangeEnded, AddressOf Me.tbProgressBar_ValueChangeEnded
        ' The form opens on the whole source, as Reset leaves it, then shows the task's saved
        ' segments and its Keep/Remove choice.
        isTrimKeep = ConvertTask.IsTrimKeep
        ' isTrimKeep must be set before this call, because the reset picks the style from it. The
        ' reset also empties clips, so saved segments are added to an empty list.
        btnTrimReset_Click(Me, EventArgs.Empty)
        For Each clip In EditTask.SavedCutClips
            clips.AddClip(clip.Start, clip.Stop)
        Next
        ' Pushes the restored segments to EditTask so LoadTrim shows the first saved one.
        EditTask.CutClips = clips.Clips.ToArray
        LoadTrim()
    End Sub

    Private Sub tbProgressBar_ValueChanged(ByVal sender As Object, ByVal args As DataEventArgs(Of Long))
    End Sub

    Private Sub tbProgressBar_ValueChangeEnded(ByVal sender As Object, ByVal args As DataEventArgs(Of Long))
    End Sub

    Private Sub LoadSkins()

    End Sub

    Private Sub UpdateLanguage()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' PrepareClips runs on a pool thread. The continuation is queued to the UI context, so it
        ' can touch controls and the flags.
        Task.Factory.StartNew(Of Boolean)(AddressOf Me.PrepareClips).ContinueWith(AddressOf Me.PrepareClipsCompleted, TaskScheduler.FromCurrentSynchronizationContext())
    End Sub

    Private Function PrepareClips() As Boolean
        Return True
    End Function

    Private Sub PrepareClipsCompleted(ByVal task As Task(Of Boolean))
        _clipsDone = True
        'run once when both OnShown and clip generation are done
        If _shownDone AndAlso _clipsDone Then
            RefreshPlayer()
        End If
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        _shownDone = True
        'run once when both OnShown and clip generation are done
        If _shownDone AndAlso _clipsDone Then
            RefreshPlayer()
        End If
    End Sub

    Private Sub Save()
        EditTask.Save()
        ' ClipText comes from the clip list, not from EditTask.
        ConvertTask.ClipText = clips.ClipText
        ConvertTask.IsTrimKeep = isTrimKeep
    End Sub

    Private Sub RefreshPlayer()
        picPlayer.FileName = EditTask.SourcePath
        ' Multiplies the source duration by 10,000,000; for example, 2.5 becomes 25,000,000.
        picPlayer.Duration = EditTask.SourceInfo.Duration * 10000000
    End Sub

    Private Sub btnTrimAddTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrimAddTrim.Click
        ' StartTime and StopTime hold whatever the two boxes last reported through their
        ' ValueChanged handlers.
        clips.AddClip(ConvertTask.StartTime, ConvertTask.StopTime)
        EditTask.CutClips = clips.Clips.ToArray
    End Sub

    Private Sub btnTrimReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        cmbTrimPreferences.Items.Clear()
        ' Refilled from the CutClipsStyle names. Below and in the selection handler, index 0 is
        ' treated as Keep and any other index as Remove.
        cmbTrimPreferences.Items.AddRange([Enum].GetNames(GetType(CutClipsStyle)))
        clips.Clear()
        EditTask.Reset()
        EditTask.CutClips = clips.Clips.ToArray
        lbTotalTime.Text = ConvertTask.FormattedDuration
        ConvertTask.Reset()
        ' Both boxes are limited to 0 through the total duration in milliseconds.
        UpDownTrimStart.MaxValue = ConvertTask.TotalDuration.TotalMilliseconds
        UpDownTrimStart.MinValue = 0
        UpDownTrimStop.MaxValue = ConvertTask.TotalDuration.TotalMilliseconds
        UpDownTrimStop.MinValue = 0
        'Init the Keep/Remove
        If isTrimKeep Then
            EditTask.CutClipsStyle = CutClipsStyle.Keep
            ' Setting SelectedIndex can raise SelectedIndexChanged, which applies the same style
            ' again and repaints the player.
            cmbTrimPreferences.SelectedIndex = 0
        Else
            EditTask.CutClipsStyle = CutClipsStyle.Remove
            cmbTrimPreferences.SelectedIndex = 1
        End If
        LoadTrim()
    End Sub

    Private Sub LoadTrim()
        ' This converts the first clip's times to milliseconds, e.g. 1:02:03.004 gives 3723004.
        ' With no clip it shows the task's start and stop, the whole source after a reset.
        Dim clip As CutClip = If(EditTask.CutClips.FirstOrDefault(), New CutClip(ConvertTask.StartTime, ConvertTask.StopTime))
        ' TimeSpan.Hours runs from 0 to 23, so any whole days in the time are not included.
        UpDownTrimStart.Value = clip.Start.Hours * 3600000 + clip.Start.Minutes * 60000 + clip.Start.Seconds * 1000 + clip.Start.Milliseconds
        UpDownTrimStop.Value = clip.[Stop].Hours * 3600000 + clip.[Stop].Minutes * 60000 + clip.[Stop].Seconds * 1000 + clip.[Stop].Milliseconds
    End Sub 'LoadTrim

    ''' <summary>
    ''' The boxes hold milliseconds; Add reads them from the task's StartTime and StopTime.
    ''' </summary>
    Private Sub UpDownTrimStart_ValueChanged(ByVal sender As Object, ByVal e As DataEventArgs(Of Long)) Handles UpDownTrimStart.ValueChanged
        ' For example, 3723004 becomes 1:02:03.004.
        ConvertTask.StartTime = TimeSpan.FromMilliseconds(e.Data)
    End Sub

    Private Sub UpDownTrimStop_ValueChanged(ByVal sender As Object, ByVal e As DataEventArgs(Of Long)) Handles UpDownTrimStop.ValueChanged
        ConvertTask.StopTime = TimeSpan.FromMilliseconds(e.Data)
    End Sub

    Private suppressTrimUpDownValueChanged As Boolean = False
    Private isTrimKeep As Boolean = True

    Private Sub cmbTrimPreferences_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrimPreferences.SelectedIndexChanged
        Dim index As Integer = cmbTrimPreferences.SelectedIndex
        ' The index is -1 while the items are cleared during a reset. Returning here leaves the
        ' style unchanged.
        If index = -1 Then
            Return
        End If
        If index = 0 Then
            isTrimKeep = True
            EditTask.CutClipsStyle = CutClipsStyle.Keep
        Else
            isTrimKeep = False
            EditTask.CutClipsStyle = CutClipsStyle.Remove
        End If
        picPlayer.Invalidate()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        CloseForm()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Save must come first. Cancel closes without it, so EditTask.Save is not called there and
        ' ClipText and IsTrimKeep keep their earlier values.
        Save()
        CloseFormOK()
    End Sub
#End Region

#Region "Override"
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
    End Sub
#End Region
End Class
