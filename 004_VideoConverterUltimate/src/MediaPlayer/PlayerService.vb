' Keeps one preview player server per window picture box and sends each window's calls to it.
' Register puts the window's PlayerComponents into the global cache and then creates the
' PlayerServer, whose constructor reads that cache entry; disposing the picture box removes and
' disposes the server again. The other module methods find the server through a PlayerComponents
' that compares equal by picture box alone. A PlayerServer holds at most one VideoPlayClass:
' setting ToPlayTask or calling SetParameters stops and disposes the previous one before building
' a new one for the task. Player events feed Progress and Playing, which write the position, time
' text and play state back to the window's controls, and watermark editing paints the task's
' watermarks over the frame.
Imports System.Collections.Concurrent
Imports System.Reactive.Linq
Imports System.Reactive.Subjects
Imports System.Reactive.Threading.Tasks
Imports log4net
Imports Zenvitor.Components
Imports Zenvitor.Media.FFMpeg
Imports System.ComponentModel
Imports System.Threading
Imports PublicUntility.Helper
Imports VideoConverterUltimate.MediaPlayer

Namespace MediaPlayer
    Module PlayerService

        ''' <summary>
        ''' Keyed by PlayerComponents, whose equality and hash use only PicPlayer, so any
        ''' PlayerComponents built around the same picture box finds the same server.
        ''' </summary>
        Private ReadOnly Servers As New ConcurrentDictionary(Of PlayerComponents, PlayerServer)
        Private ReadOnly NotPlayingEvent As Object = New AutoResetEvent(True)

        Private AnotarLogger As Object = log4net.LogManager.GetLogger("anotar.custom")

        ''' <summary>
        ''' Synchronized on a module method locks on the module's type, so Initialize, SetParameters
        ''' and SetTask run one at a time across all windows.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
        Public Sub Initialize(playerComponents As Object)
            Dim components = DirectCast(playerComponents, PlayerComponents)
            ' A second call for the same picture box keeps the existing server. The PlayerServer
            ' constructor reads GlobalPlayerComponents.ComponentsCache for the picture box, so
            ' that entry has to be set before this runs, as Register does.
            If Not Servers.ContainsKey(components) Then Servers.TryAdd(components, New PlayerServer(components.PicPlayer))
        End Sub

        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
        Public Sub SetParameters(picPlayer As Object, task As Object)
            ' The picPlayer argument must be the registered PlayerComponents, not the picture box.
            ' The dictionary indexer throws KeyNotFoundException for a window that was never
            ' registered or was already disposed, and the same holds for every lookup below.
            Servers(DirectCast(picPlayer, PlayerComponents)).SetParameters(DirectCast(task, ConvertTask))
        End Sub

        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
        Public Sub SetTask(picPlayer As Object, toPlayTask As Object, Optional forcePlay As Boolean = False)
            ' Setting ToPlayTask reloads the player without starting it; forcePlay does not change
            ' that.
            Servers(DirectCast(picPlayer, PlayerComponents)).ToPlayTask = DirectCast(toPlayTask, TaskItem)
        End Sub

        Public Sub SetPlay(picPlayer As Object, play As Boolean?)
            ' Nothing pauses the player just as False does, because the setter uses
            ' GetValueOrDefault.
            Servers(DirectCast(picPlayer, PlayerComponents)).Playing = play
        End Sub

        Public Function TakeSnapshot(picPlayer As Object, targetDir As Object) As String
            Return Servers(DirectCast(picPlayer, PlayerComponents)).TakeSnapshot(DirectCast(targetDir, String))
        End Function

        Public Sub EditWatermarks(picPlayer As Object, edit As Boolean)
            Servers(DirectCast(picPlayer, PlayerComponents)).EditWatermarks = edit
        End Sub

        Public Function GetPlayingTask(picPlayer As Object) As ConvertTask
            Return Servers(DirectCast(picPlayer, PlayerComponents)).PlayingTask
        End Function

        Public Function GetTask(picPlayer As Object) As TaskItem
            Return Servers(DirectCast(picPlayer, PlayerComponents)).ToPlayTask
        End Function

        Public Function GetPlayerWatermarkMask(picPlayer As Object) As FormPlayerWatermarkMask
            Return Servers(DirectCast(picPlayer, PlayerComponents)).PlayerWatermarkMask
        End Function

        Public Function GetTrackBarMaxValueEvent(picPlayer As Object) As System.Threading.ManualResetEventSlim
            Return Servers(DirectCast(picPlayer, PlayerComponents)).TrackBarMaxValueSetEvent
        End Function

        Public Function GetVideoPlayClass(picPlayer As Object) As VideoPlayClass
            Return Servers(DirectCast(picPlayer, PlayerComponents)).VideoPlayClass
        End Function

        ''' <summary>
        ''' Runs a window's command on the player in that window: Load hands it the task, StopPreview
        ''' stops it. A window without a registered player is ignored.
        ''' </summary>
        Public Sub participant_Operate(sender As Object, e As EventPlayerOperateTask)
            ' The sender is matched by the form that holds each picture box; if several picture
            ' boxes sit on that form, the first server found is used.
            Dim server As PlayerServer = Servers.Where(Function(pair) TypeOf pair.Key.PicPlayer Is Control AndAlso
                                                           DirectCast(pair.Key.PicPlayer, Control).FindForm() Is sender).
                                                 Select(Function(pair) pair.Value).FirstOrDefault()
            If server Is Nothing Then Return
            Select Case e.Cmd
                Case PlayerCmd.Load
                    server.ToPlayTask = e.Task
                Case PlayerCmd.StopPreview
                    server.Stop()
            End Select
        End Sub

        ''' <summary>
        ''' Stops every player and takes its frame off the screen.
        ''' </summary>
        Public Sub participant_clearPreview()
            For Each pair In Servers
                ' Force also disposes the VideoPlayClass and clears PlayingTask, so nothing
                ' repaints the picture box after its image is cleared.
                pair.Value.Stop(True)
                Dim picture = TryCast(pair.Key.PicPlayer, PictureBox)
                If picture IsNot Nothing Then picture.Image = Nothing
            Next
        End Sub

        ''' <summary>
        ''' Registers the player controls of a window and starts their server; the server goes when
        ''' the picture box is disposed.
        ''' </summary>
        Public Sub Register(components As PlayerComponents)
            ' The cache entry is written before Initialize because the new server's constructor
            ' reads it from there.
            Dim picture = DirectCast(components.PicPlayer, PictureBox)
            GlobalPlayerComponents.ComponentsCache(picture) = components
            Initialize(components)
            ' The lambda captures this components instance; TryRemove finds the server through
            ' PicPlayer equality and disposes it only if it was still registered.
            AddHandler picture.Disposed, Sub()
                                             Dim server As PlayerServer = Nothing
                                             If Servers.TryRemove(components, server) Then server.Dispose()
                                             GlobalPlayerComponents.ComponentsCache.TryRemove(picture, Nothing)
                                         End Sub
        End Sub

        Public Sub CloseAll()
            For Each server In Servers
                ' Each server is disposed but stays in the dictionary; Dispose stops the player
                ' with force and closes the watermark mask.
                server.Value.Dispose()
            Next
        End Sub

        ''' <summary>
        ''' Owns the playback for one picture box and binds its player to the window's controls. Its
        ''' properties copy state both ways: control events set Playing, IsLoop and the position,
        ''' and player events set Progress and Playing.
        ''' </summary>
        Public Class PlayerServer
            Inherits BindableBase
            Implements IDisposable

            Private ReadOnly _cancelSubscribe As Object
            Private ReadOnly _components As Object
            Private ReadOnly _picPlayer As Object

            Private ReadOnly _playerShowMessageSubject As ISubject(Of Tuple(Of String, System.Drawing.Color))
            Private ReadOnly _messageSubject As ISubject(Of String)
            Private ReadOnly _messageAutoHideSubject As ISubject(Of String)
            Private ReadOnly _messageCachingSubject As ISubject(Of String)
            Private ReadOnly _setParametersSubject As ISubject(Of ConvertTask)


            Public Sub New(picPlayer As PictureBox)
                ' Components is assigned before SetNewPlay below, because Stop sets Playing and
                ' the Playing setter reads Components.ChkStart.
                _components = GlobalPlayerComponents.ComponentsCache(picPlayer)
                _picPlayer = picPlayer

                _playerShowMessageSubject = Subject.Synchronize(New Subject(Of Tuple(Of String, System.Drawing.Color))())
                _messageSubject = New Subject(Of String)()
                _messageAutoHideSubject = New Subject(Of String)()
                _messageCachingSubject = New Subject(Of String)()
                _setParametersSubject = New Subject(Of ConvertTask)()

                _cancelSubscribe = New CancellationToken()


                ' No player exists yet, so this only sets Playing to False and unchecks the start
                ' box.
                SetNewPlay(Nothing, False)

                ' Handlers are attached last, after the initial state is set.
                InitObservers()
            End Sub

            Private ReadOnly Property Components As PlayerComponents
                Get
                    Return DirectCast(_components, PlayerComponents)
                End Get
            End Property

            Private ReadOnly Property Picture As PictureBox
                Get
                    Return DirectCast(_picPlayer, PictureBox)
                End Get
            End Property

            ''' <summary>
            ''' Wires the window's player controls: play button, previous and next (5 seconds back or
            ''' on), stop, loop and the position bar (in milliseconds).
            ''' </summary>
            Private Sub InitObservers()
                Dim start = TryCast(Components.ChkStart, Controls.ImageCheckBox)
                ' The Playing setter writes back to this check box with SetChecked(value, False).
                If start IsNot Nothing Then AddHandler start.CheckedChanged, Sub() Playing = start.Checked
                Dim [loop] = TryCast(Components.ChkLoop, Controls.ImageCheckBox)
                If [loop] IsNot Nothing Then AddHandler [loop].CheckedChanged, Sub() IsLoop = [loop].Checked
                If TypeOf Components.BtnPrev Is Control Then AddHandler DirectCast(Components.BtnPrev, Control).Click, Sub() SetPositionForward(-5)
                If TypeOf Components.BtnNext Is Control Then AddHandler DirectCast(Components.BtnNext, Control).Click, Sub() SetPositionForward(5)
                If TypeOf Components.BtnStop Is Control Then AddHandler DirectCast(Components.BtnStop, Control).Click, Sub() [Stop]()
                Dim track = TryCast(Components.TrackProgress, Controls.Custom.CustTrackBar)
                ' The bar is in milliseconds and Seek takes seconds: a bar value of 90500 seeks to
                ' 90.5. The handler runs when dragging ends, not on every value change, and does
                ' nothing while no player is loaded.
                If track IsNot Nothing Then AddHandler track.ValueChangeEnded, Sub(sender, e) VideoPlayClass?.Seek(e.Data / 1000)
                AddHandler Picture.Paint, AddressOf PictureOnPaint
            End Sub

            ''' <summary>
            ''' While watermarks are edited, the preview shows the task's watermarks on the frame.
            ''' </summary>
            Private Sub PictureOnPaint(sender As Object, e As PaintEventArgs)
                ' Runs on every repaint; WatermarksSourceOnPositionChanged and the EditWatermarks
                ' setter call Invalidate to trigger it.
                If Not _editWatermarks OrElse ToPlayTask Is Nothing Then Return
                For Each mark In ToPlayTask.CustomWatermarks.Where(Function(w) w.Enabled AndAlso w.IsAvailable)
                    ' The whole image is drawn into the watermark's rectangle mapped to picture
                    ' coordinates and rounded to whole pixels, with its ImageAttributes applied.
                    e.Graphics.DrawImage(mark.Image, Rectangle.Round(FormPlayerWatermarkMask.ToPicture(mark, Picture)), 0, 0, mark.Image.Width, mark.Image.Height, GraphicsUnit.Pixel, mark.ImageAttributes)
                Next
            End Sub


#Region "VideoPlayClass related"

            Private _playerVisible As Boolean

            Private _cancelPlaying As Object
            Private _toPlayTask As Object
            Private _duration As TimeSpan
            Private _editWatermarks As Boolean
            Private _isLoop As Boolean
            Private _playerMessageMask As Object
            Private _playing As Boolean?
            Private _progress As TimeSpan
            Private _progressString As Object
            Private _showPlayerMessageMask As Boolean
            Private _showPlayerWatermarkMask As Boolean
            Private _volume As Integer

            Private Sub VideoPlayClassOnPlayerCloseEvent(sender As Object, e As EventArgs)
                Playing = False
            End Sub

            ''' <summary>
            ''' p_length is read as seconds; the Progress setter ignores values equal to the current
            ''' one.
            ''' </summary>
            Private Sub VideoPlayClassOnVideoPlayProgressEvent(data As Progress_EventData, e As EventArgs)
                Progress = TimeSpan.FromSeconds(data.p_length)
            End Sub

            ''' <summary>
            ''' The frame for placing watermarks follows the chosen one.
            ''' </summary>
            Private Sub WatermarksSourceOnPositionChanged(sender As Object, e As EventArgs)
                ' A missing task or watermark source gives no current watermark, which hides the
                ' mask.
                Dim mark = Watermark.CurrentOf(ToPlayTask?.WatermarksSource)
                If Not _editWatermarks OrElse mark Is Nothing OrElse Not mark.IsAvailable Then
                    PlayerWatermarkMask?.Hide()
                Else
                    ' The mask window is created the first time it is needed and then reused; it
                    ' is only hidden here, and closed in Dispose.
                    If PlayerWatermarkMask Is Nothing Then PlayerWatermarkMask = New FormPlayerWatermarkMask(Picture)
                    PlayerWatermarkMask.Place(mark)
                End If
                ' Repaints so PictureOnPaint adds or removes the watermarks to match
                ' _editWatermarks.
                Picture.Invalidate()
            End Sub

#End Region


            ''' <summary>
            ''' Moves the play position by offset seconds, within the input.
            ''' </summary>
            Public Sub SetPositionForward(offset As Double)
                If VideoPlayClass Is Nothing Then Return
                ' Position and offset are both in seconds; previous and next pass -5 and 5.
                VideoPlayClass.Seek(VideoPlayClass.Position + offset)
            End Sub

            ''' <summary>
            ''' Saves the frame at the play position as a PNG file in targetDir and returns its path.
            ''' At the very end, where ffmpeg finds no frame, the last frame is taken.
            ''' </summary>
            Public Function TakeSnapshot(targetDir As String) As String
                Dim task = TryCast(PlayingTask, Apowersoft.Media.FFMpeg.ConvertTask)
                ' With no loaded task there is no snapshot, and Nothing is returned.
                If task Is Nothing Then Return Nothing
                IO.Directory.CreateDirectory(targetDir)
                ' The name is the source file name plus a timestamp down to milliseconds, so
                ' snapshots of the same source rarely overwrite each other.
                Dim file = IO.Path.Combine(targetDir, IO.Path.GetFileNameWithoutExtension(task.SourcePath) & Date.Now.ToString("_yyyyMMdd_HHmmss_fff") & ".png")
                ' The position is kept between 0 and 0.1 s before the end and then converted to
                ' milliseconds: at Position 60 with Duration 60 this gives 59.9 s, so 59900. The
                ' image returned by CapturePicture is only disposed, since the file is what is
                ' kept.
                TaskItem.CapturePicture(task, file, CLng(Math.Max(0, Math.Min(VideoPlayClass.Position, VideoPlayClass.Duration - 0.1)) * 1000), False)?.Dispose()
                Return file
            End Function

            <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
            Private Sub PlayerShowMessage(text As String, Optional color As Drawing.Color = Nothing)

            End Sub

            ''' <summary>
            ''' Stops playing and goes back to the start; force also closes the player.
            ''' </summary>
            Public Sub [Stop](Optional force As Boolean = False)
                ' Setting Playing first pauses the player and unchecks the start box before it is
                ' rewound or disposed.
                Playing = False
                If VideoPlayClass Is Nothing Then Return
                If Not force Then
                    ' A plain stop keeps the player loaded so Play can resume from the start.
                    VideoPlayClass.Seek(0)
                    Return
                End If
                ' Disposing also drops PlayingTask, so TakeSnapshot and GetPlayingTask see no task
                ' until the next load.
                VideoPlayClass.Dispose()
                VideoPlayClass = Nothing
                PlayingTask = Nothing
                PlayerWatermarkMask?.Hide()
            End Sub


            <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
            Private Sub SetNewPlay(toPlayTask As TaskItem, initialPlay As Boolean)
                ' Stop here also covers a Nothing task, which leaves the server empty.
                [Stop](True)
                If toPlayTask Is Nothing Then Return
                SetParameters(toPlayTask.Task)
                ' Only SetNewPlay callers that pass initialPlay start playback; the ToPlayTask
                ' setter passes False.
                If initialPlay Then Playing = True
            End Sub


            <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
            Public Sub SetParameters(task As ConvertTask)
                ' Disposes any previous player, so the server never holds two at once.
                [Stop](True)
                PlayingTask = task
                If task Is Nothing Then Return
                ' IsLoop is copied from the stored field because it may have been set while no
                ' player existed.
                VideoPlayClass = New VideoPlayClass(task, Picture) With {.IsLoop = _isLoop}
                AddHandler VideoPlayClass.PlayerCloseEvent, AddressOf VideoPlayClassOnPlayerCloseEvent
                AddHandler VideoPlayClass.VideoPlayProgressEvent, AddressOf VideoPlayClassOnVideoPlayProgressEvent
                ' Setting Duration also signals TrackBarMaxValueSetEvent when it is assigned and
                ' the duration is above zero.
                Duration = TimeSpan.FromSeconds(task.SourceInfo.Duration)
                ' Unlike any position, so the first one is shown.
                _progress = TimeSpan.MinValue
                Dim track = TryCast(Components.TrackProgress, Controls.Custom.CustTrackBar)
                ' The bar maximum is in milliseconds: a 95.5 s source gives 95500.
                If track IsNot Nothing Then track.Maximum = CLng(Duration.TotalMilliseconds)
                VideoPlayClass.Seek(0)
            End Sub

            Protected Overridable Sub Dispose(disposing As Boolean)
                ' The finalizer path does nothing; player and mask are only released through an
                ' explicit Dispose.
                If Not disposing Then Return
                [Stop](True)
                PlayerWatermarkMask?.Close()
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                Dispose(True)
            End Sub

#Region "INotifyPropertyChanged related"

            Public Property BindingSource As BindingSource

            <DefaultValue("00:00:01")>
            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property Duration As TimeSpan
                Get
                    Return _duration
                End Get
                Set(value As TimeSpan)
                    ' Only a changed value is stored, so setting the same duration again does not
                    ' signal the event.
                    If Duration <> value Then
                        _duration = value

                        If ((TrackBarMaxValueSetEvent IsNot Nothing)) AndAlso Duration.CompareTo(TimeSpan.Zero) > 0 Then
                            TrackBarMaxValueSetEvent.Set()
                        End If
                    End If
                End Set
            End Property

            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property EditWatermarks As Boolean
                Get
                    Return _editWatermarks
                End Get
                <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
                Set(value As Boolean)
                    _editWatermarks = value
                    ' Refreshes the mask and the painted watermarks at once, whether editing was
                    ' turned on or off.
                    WatermarksSourceOnPositionChanged(Me, EventArgs.Empty)
                End Set
            End Property

            <DefaultValue(True)>
            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property IsLoop As Boolean
                Get
                    Return _isLoop
                End Get
                Set(value As Boolean)
                    ' Stored even with no player loaded, so SetParameters can pass it to the next
                    ' VideoPlayClass.
                    _isLoop = value
                    If VideoPlayClass IsNot Nothing Then VideoPlayClass.IsLoop = _isLoop
                End Set
            End Property


            Public Property PlayerWatermarkMask As FormPlayerWatermarkMask

            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property Playing As Boolean?
                Get
                    Return _playing
                End Get
                Set(value As Boolean?)
                    ' Stored as given, Nothing included, while the player and the check box treat
                    ' Nothing as False.
                    _playing = value
                    If VideoPlayClass IsNot Nothing Then
                        If value.GetValueOrDefault() Then VideoPlayClass.Play() Else VideoPlayClass.Pause()
                    End If
                    TryCast(Components.ChkStart, Controls.ImageCheckBox)?.SetChecked(value.GetValueOrDefault(), False)
                End Set
            End Property

            Public Property PlayingTask As ConvertTask

            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property Progress As TimeSpan
                Get
                    Return _progress
                End Get
                Set(value As TimeSpan)
                    InterSetProgress(value)
                End Set
            End Property

            ''' <summary>
            ''' Shows a new position on the position bar and the time label; False if it is the same.
            ''' </summary>
            Private Function InterSetProgress(value As TimeSpan) As Boolean
                ' Equal values change nothing; SetParameters resets _progress to TimeSpan.MinValue
                ' so the first position after a load always differs.
                If _progress = value Then Return False
                _progress = value
                ' 75 s of a 600 s source gives "00:01:15/00:10:00"; hh is only the hours part, so
                ' whole days are not shown.
                ProgressString = String.Format("{0:hh\:mm\:ss}/{1:hh\:mm\:ss}", value, Duration)
                ' The bar value is in milliseconds, matching the maximum set in SetParameters.
                TryCast(Components.TrackProgress, Controls.Custom.CustTrackBar)?.SettingValue(CLng(value.TotalMilliseconds))
                If TypeOf Components.lblTotalTime Is Control Then DirectCast(Components.lblTotalTime, Control).Text = ProgressString
                Return True
            End Function

            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property ProgressString As String
                Get
                    Return _progressString
                End Get
                Set(value As String)
                    _progressString = value
                End Set
            End Property

            Public Property ToPlayTask As TaskItem
                Get
                    Return _toPlayTask
                End Get
                Set(value As TaskItem)
                    ' The PositionChanged handler moves from the old task's watermark source to
                    ' the new one, so only the current task moves the mask.
                    Dim old = TryCast(_toPlayTask, TaskItem)
                    If old?.WatermarksSource IsNot Nothing Then RemoveHandler old.WatermarksSource.PositionChanged, AddressOf WatermarksSourceOnPositionChanged
                    _toPlayTask = value
                    If value?.WatermarksSource IsNot Nothing Then AddHandler value.WatermarksSource.PositionChanged, AddressOf WatermarksSourceOnPositionChanged
                    ' Every assignment reloads the player and leaves it paused, even when the same
                    ' task is assigned again.
                    SetNewPlay(value, False)
                End Set
            End Property

            Public Property TrackBarMaxValueSetEvent As System.Threading.ManualResetEventSlim

            Public Property VideoPlayClass As VideoPlayClass

            <DefaultValue(100)>
            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property Volume As Integer
                Get
                    Return _volume
                End Get
                Set(value As Integer)
                    ' Only the stored value changes; the player's volume is not touched.
                    If _volume <> value Then
                        _volume = value

                    End If
                End Set
            End Property

#End Region
        End Class

        ''' <summary>
        ''' Holds the controls of one window's player; any control may be left unset or be of
        ''' another type, and the server then skips wiring it.
        ''' </summary>
        Public Class PlayerComponents
            Implements IEquatable(Of PlayerComponents)

            ''' <summary>
            ''' The only part of the identity and read-only, so the hash of a dictionary key cannot
            ''' change while it is stored.
            ''' </summary>
            Public ReadOnly PicPlayer As Object
            Public BtnNext As Object
            Public BtnPrev As Object
            Public BtnStop As Object
            Public ChkLoop As Object
            Public ChkStart As Object
            Public DrpbtnVolume As Object
            Public lblTotalTime As Object
            Public TrackProgress As Object

            Public Sub New(picPlayer As PictureBox)
                Me.PicPlayer = picPlayer
            End Sub

            Public Overloads Function Equals(other As PlayerComponents) As Boolean _
                Implements IEquatable(Of PlayerComponents).Equals
                If other Is Nothing Then Return False
                If ReferenceEquals(Me, other) Then Return True
                ' Two instances are equal when they wrap the same picture box, whatever their
                ' other controls are.
                Return Object.Equals(PicPlayer, other.PicPlayer)
            End Function

            Public Overrides Function Equals(obj As Object) As Boolean
                If obj Is Nothing Then Return False
                If ReferenceEquals(Me, obj) Then Return True
                ' Only the exact same type compares equal.
                If obj.GetType() IsNot Me.GetType() Then Return False
                Return Equals(DirectCast(obj, PlayerComponents))
            End Function

            Public Overrides Function GetHashCode() As Integer
                ' Matches Equals: equal instances share PicPlayer and so share a hash.
                Return If(PicPlayer IsNot Nothing, PicPlayer.GetHashCode(), 0)
            End Function

            Public Shared Operator =(left As PlayerComponents, right As PlayerComponents) As Boolean
                ' Object.Equals handles Nothing on either side before calling Equals(Object).
                Return Object.Equals(left, right)
            End Operator

            Public Shared Operator <>(left As PlayerComponents, right As PlayerComponents) As Boolean
                Return Not Object.Equals(left, right)
            End Operator
        End Class
    End Module
End Namespace
