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
        ''' Keyed by PlayerComponents, whose equality uses only PicPlayer, so every PlayerComponents
        ''' for one picture box reaches the same server.
        ''' </summary>
        Private ReadOnly Servers As New ConcurrentDictionary(Of PlayerComponents, PlayerServer)
        ''' <summary>
        ''' Starts signalled, so the first wait passes at once; each successful wait resets it for
        ''' the next waiter.
        ''' </summary>
        Private ReadOnly NotPlayingEvent As Object = New AutoResetEvent(True)

        Private AnotarLogger As Object = log4net.LogManager.GetLogger("anotar.custom")

        ''' <summary>
        ''' In a Module, Synchronized locks on the module type, so Initialize, SetParameters and
        ''' SetTask exclude one another across all servers.
        ''' </summary>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
        Public Sub Initialize(playerComponents As Object)
            Dim components = DirectCast(playerComponents, PlayerComponents)
            ' A second call for the same picture box keeps the existing server; TryAdd returns
            ' False rather than replacing it.
            If Not Servers.ContainsKey(components) Then Servers.TryAdd(components, New PlayerServer(components.PicPlayer))
        End Sub

        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
        Public Sub SetParameters(picPlayer As Object, task As Object)
            ' The argument must be the PlayerComponents passed to Initialize (or an equal one);
            ' otherwise DirectCast or the dictionary lookup throws.
            Servers(DirectCast(picPlayer, PlayerComponents)).SetParameters(DirectCast(task, ConvertTask))
        End Sub

        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
        Public Sub SetTask(picPlayer As Object, toPlayTask As Object, Optional forcePlay As Boolean = False)
            Servers(DirectCast(picPlayer, PlayerComponents)).ToPlayTask = DirectCast(toPlayTask, TaskItem)
        End Sub

        Public Sub SetPlay(picPlayer As Object, play As Boolean?)
            ' Nothing is accepted here because Playing is a Boolean?.
            Servers(DirectCast(picPlayer, PlayerComponents)).Playing = play
        End Sub

        Public Sub TakeSnapshot(picPlayer As Object, targetDir As Object)
            Servers(DirectCast(picPlayer, PlayerComponents)).TakeSnapshot(DirectCast(targetDir, String))
        End Sub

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
                pair.Value.Stop(True)
                Dim picture = TryCast(pair.Key.PicPlayer, PictureBox)
                If picture IsNot Nothing Then picture.Image = Nothing
            Next
        End Sub

        Public Sub CloseAll()
            ' Servers are disposed but stay in the dictionary.
            For Each server In Servers
                server.Value.Dispose()
            Next
        End Sub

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
                ' The picture box must already be in GlobalPlayerComponents.ComponentsCache, or
                ' this lookup fails and no server is built.
                _components = GlobalPlayerComponents.ComponentsCache(picPlayer)
                _picPlayer = picPlayer

                ' Only this subject is synchronized, so it alone may receive OnNext from several
                ' threads at once; the others need one caller at a time.
                _playerShowMessageSubject = New Subject(Of Tuple(Of String, System.Drawing.Color))().Synchronize()
                _messageSubject = New Subject(Of String)()
                _messageAutoHideSubject = New Subject(Of String)()
                _messageCachingSubject = New Subject(Of String)()
                _setParametersSubject = New Subject(Of ConvertTask)()

                ' A default CancellationToken can never be cancelled.
                _cancelSubscribe = New CancellationToken()


                ' Subjects are created above first, so they already exist when SetNewPlay and
                ' InitObservers run.
                SetNewPlay(Nothing, False)

                InitObservers()
            End Sub

            Private Sub InitObservers()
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

            End Sub

            Private Sub VideoPlayClassOnVideoPlayProgressEvent(data As Progress_EventData, e As EventArgs)
                ' p_length is read as seconds, e.g. 90.5 gives 00:01:30.5.
                Progress = TimeSpan.FromSeconds(data.p_length)
            End Sub

            Private Sub WatermarksSourceOnPositionChanged(sender As Object, e As EventArgs)

            End Sub

#End Region


            Public Sub SetPositionForward(offset As Integer)

            End Sub

            Public Sub TakeSnapshot(targetDir As String)

            End Sub

            ''' <summary>
            ''' Instance Synchronized methods lock on this PlayerServer, so they and the
            ''' EditWatermarks setter run one at a time per server.
            ''' </summary>
            <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
            Private Sub PlayerShowMessage(text As String, Optional color As Drawing.Color = Nothing)

            End Sub

            Public Sub [Stop](Optional force As Boolean = False)

            End Sub


            <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
            Private Sub SetNewPlay(toPlayTask As TaskItem, initialPlay As Boolean)

            End Sub


            <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
            Public Sub SetParameters(task As ConvertTask)

            End Sub

            Protected Overridable Sub Dispose(disposing As Boolean)

            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
            End Sub

#Region "INotifyPropertyChanged related"

            Public Property BindingSource As BindingSource

            ''' <summary>
            ''' DefaultValue only informs designers and serializers; it does not initialize the
            ''' backing field.
            ''' </summary>
            <DefaultValue("00:00:01")>
            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property Duration As TimeSpan
                Get
                    Return _duration
                End Get
                Set(value As TimeSpan)
                    ' Setting the same value again is a no-op, so the track bar event is not
                    ' signalled twice for one duration.
                    If Duration <> value Then
                        _duration = value

                        ' Only a strictly positive duration signals; zero or negative values are
                        ' stored without releasing waiters. The ManualResetEventSlim stays set, so
                        ' later waits return at once.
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


                End Set
            End Property

            <DefaultValue(True)>
            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property IsLoop As Boolean
                Get
                    Return _isLoop
                End Get
                Set(value As Boolean)
                    _isLoop = value
                    ' With no VideoPlayClass yet, the value is only stored in _isLoop.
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

                End Set
            End Property

            Public Property PlayingTask As ConvertTask

            <Bindable(True, System.ComponentModel.BindingDirection.TwoWay)>
            Public Property Progress As TimeSpan
                Get
                    Return _progress
                End Get
                Set(value As TimeSpan)

                End Set
            End Property

            Private Function InterSetProgress(value As TimeSpan) As Boolean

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
                    _toPlayTask = value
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
                    ' Repeating the current volume changes nothing.
                    If _volume <> value Then
                        _volume = value

                    End If
                End Set
            End Property

#End Region
        End Class

        ''' <summary>
        ''' Equality and hash use only the read-only PicPlayer, so the button and label fields can
        ''' change while the instance is a dictionary key.
        ''' </summary>
        Public Class PlayerComponents
            Implements IEquatable(Of PlayerComponents)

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
                ' The other control fields take no part in equality.
                Return Object.Equals(PicPlayer, other.PicPlayer)
            End Function

            Public Overrides Function Equals(obj As Object) As Boolean
                If obj Is Nothing Then Return False
                If ReferenceEquals(Me, obj) Then Return True
                ' Exact type match: a subclass instance never equals a base instance.
                If obj.GetType() IsNot Me.GetType() Then Return False
                Return Equals(DirectCast(obj, PlayerComponents))
            End Function

            Public Overrides Function GetHashCode() As Integer
                ' A null PicPlayer hashes to 0.
                Return If(PicPlayer IsNot Nothing, PicPlayer.GetHashCode(), 0)
            End Function

            Public Shared Operator =(left As PlayerComponents, right As PlayerComponents) As Boolean
                ' Object.Equals handles Nothing on either side before calling the overridden
                ' Equals.
                Return Object.Equals(left, right)
            End Operator

            Public Shared Operator <>(left As PlayerComponents, right As PlayerComponents) As Boolean
                Return Not Object.Equals(left, right)
            End Operator
        End Class
    End Module
End Namespace
