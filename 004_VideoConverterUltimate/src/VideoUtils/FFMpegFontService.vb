' Creates, on first use, a concurrent queue of completion callbacks and two reset events, and
' subscribes to CommonClass.InitFish. The status properties and CheckAsync always answer True, and
' Initialize calls run one after another.
Imports System.Collections.Concurrent
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports Zenvitor.Media.FFMpeg
Namespace VideoUtils
Module FFMpegFontService

    ''' <summary>
    ''' Holds a ManualResetEventSlim typed as Object, so waiting on it needs a cast.
    ''' </summary>
    Private ReadOnly InitializingEvent As Object
    Private ReadOnly InitializedEvent As Object

    Public ReadOnly Property Initialized As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Executing initialize event
    ''' </summary>
    Public ReadOnly Property Initializing As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly InitializeEndList As ConcurrentQueue(Of Action(Of Boolean))

    ''' <summary>
    ''' Shared constructor that runs once, before any member of the module is first used.
    ''' </summary>
    Sub New()
        InitializeEndList = New ConcurrentQueue(Of Action(Of Boolean))()
        InitializingEvent = New ManualResetEventSlim()
        InitializedEvent = New ManualResetEventSlim()
        AddHandler CommonClass.InitFish, AddressOf CommonClassOnInitFinish
    End Sub

    ''' <summary>
    ''' Neither callback is invoked here.
    ''' </summary>
    Public Function CheckAsync(Optional initializeBegin As Action = Nothing,
                               Optional initializeEnd As Action(Of Boolean) = Nothing) As Boolean
        Return True
    End Function

    Private Sub CommonClassOnInitFinish(data As Object, eventArgs As Object)

    End Sub

    ''' <summary>
    ''' Locks on the module's type, so overlapping calls run one at a time.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub Initialize(Optional initializeBegin As Action = Nothing,
                          Optional initializeEnd As Action(Of Boolean) = Nothing)

    End Sub

End Module
End Namespace
