Imports Apowersoft.Media.FFMpeg
Imports System.Collections.Generic
Imports PublicUntility.Helper
Imports ProfileManager
Imports System.IO
Imports System.Runtime.CompilerServices
Imports log4net
Imports ui = VideoConverterUltimate.UIGlobalization.Helper

Public Class ConverterManager
    Inherits BindableBase

#Region "事件定义"
    Public Shared Event ConvertStateChanged As EventHandler
    Public Shared Event ConvertOnStateChanged As EventHandler '获取转换一条文件的状态
#End Region

    ''' <summary>
    ''' Shared by every instance, so each call to New replaces the page that all instances and the
    ''' shared members use.
    ''' </summary>
    Private Shared Converttp As ConvertTabPage

#Region "单例模式"
    Private Shared _instance As ConverterManager = Nothing
#End Region

    Public Shared Property Quality As Integer = 0
    Public Shared Property isMerge As Boolean
    Public Property CurProfile As Profile

    Public Sub New(Ctp As ConvertTabPage)
        Converttp = Ctp
    End Sub

    ''' <summary>
    ''' 获取Instance
    ''' </summary>
    Public Shared ReadOnly Property Instance As ConverterManager
        <MethodImpl(MethodImplOptions.Synchronized)>
        Get
            If _instance Is Nothing Then
                ' Built once, from whatever page the last New stored; a later New changes the
                ' shared page but not this cached instance.
                _instance = New ConverterManager(Converttp)
            End If
            Return _instance
        End Get
    End Property

    ReadOnly Property CurProfileString() As String
        Get
            ' Joins with one space, so Vf "x" and Af "y" give "x y"; a Nothing part counts as
            ' empty.
            Return String.Join(" ", CurProfile.Vf, CurProfile.Af)
        End Get
    End Property


#Region "转换一个文件"
    ''' <summary>
    ''' 转换一个文件,不添加到任务（没有重命名）
    ''' </summary>
    Public Shared Sub StartConvertOne(item As ConvertItem)
        RemoveHandler item.TaskItem.ConvertStateChanged, AddressOf TaskItem_ConvertStateChanged
        AddHandler item.TaskItem.ConvertStateChanged, AddressOf TaskItem_ConvertStateChanged
        item.TaskItem.Stopped = False
        item.TaskItem.ConvertState = TaskItem.TaskState.Waiting
        Dim worker As New Threading.Thread(Sub() item.TaskItem.DoConvert()) With {.IsBackground = True}
        SyncLock workers
            workers.RemoveAll(Function(w) Not w.IsAlive)
            workers.Add(worker)
        End SyncLock
        worker.Start()
    End Sub

    ''' <summary>
    ''' The threads of the items' conversions, so that closing can wait for them to end.
    ''' </summary>
    Private Shared ReadOnly workers As New List(Of Threading.Thread)

    ''' <summary>
    ''' Waits for the conversion threads to end, as they do soon after StopConvertAll, so that none
    ''' reports to a window that is gone.
    ''' </summary>
    Public Shared Sub WaitConvertEnd()
        Dim running As List(Of Threading.Thread)
        SyncLock workers
            running = workers.ToList()
        End SyncLock
        For Each worker In running
            worker.Join(5000)
        Next
    End Sub
#End Region


#Region "转换文件到一个文件"
    ''' <summary>
    ''' 为合并生成任务
    ''' </summary>
    Public Sub StartConvert(Optional MergeFiles As Boolean = False)
        ' An empty source list returns quietly, with no message shown.
        If Converttp.lv_source.ItemsList.Count <= 0 Then
            Exit Sub
        ElseIf Not Directory.Exists(Converttp.targetPath) OrElse String.IsNullOrWhiteSpace(Converttp.targetPath) Then
            ui.PopupDialogue(Resource.String_Result_SavePath_Error)
            Exit Sub
        End If
        IsConverting = True
        IsSuccess = False
        convertcancel = False
        Converttp.InitConvertStatusbar()
        RaiseEvent ConvertStateChanged(Nothing, EventArgs.Empty)
        ' Each item converts on its own thread; TaskItem's semaphores run them one at a time.
        For Each item In Converttp.lv_source.ItemsList
            StartConvertOne(item)
        Next
    End Sub

    ''' <summary>
    ''' A finished item, converted or not, counts off one task in the main window's status bar. When
    ''' no listed item waits or converts any more, the run is over: IsSuccess tells whether every
    ''' item converted.
    ''' </summary>
    Private Shared Sub TaskItem_ConvertStateChanged(sender As Object, e As EventArgs)
        RaiseEvent ConvertOnStateChanged(sender, e)
        Dim state = DirectCast(sender, TaskItem).ConvertState
        If state = TaskItem.TaskState.ConvertSuccessful OrElse state = TaskItem.TaskState.ConvertFailed Then Converttp.BeginInvoke(New Action(AddressOf FormMain.ConvertFinishTask))
        SyncLock Converttp
            Dim states = Converttp.lv_source.ItemsList.Select(Function(i) i.TaskItem.ConvertState).ToList()
            If Not IsConverting OrElse states.Any(Function(s) s = TaskItem.TaskState.Waiting OrElse s = TaskItem.TaskState.Converting) Then Return
            IsConverting = False
            IsSuccess = states.All(Function(s) s = TaskItem.TaskState.ConvertSuccessful)
        End SyncLock
        RaiseEvent ConvertStateChanged(Nothing, EventArgs.Empty)
        ' A run that the user stopped ends here.
        If convertcancel Then Return
        Dim folder = Path.GetDirectoryName(DirectCast(sender, TaskItem).TargetFile)
        Converttp.BeginInvoke(New Action(Sub() ConvertCompleted(folder)))
    End Sub

    ''' <summary>
    ''' The run is over: it is told and its output folder opened as the settings ask, then the action
    ''' chosen for after converting follows its countdown.
    ''' </summary>
    Private Shared Sub ConvertCompleted(folder As String)
        If AppSettings.PromptOnComplete Then FormMsgBox.Show(Converttp.FindForm(), GetSysString("Converting completed."), AppInfo.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        If AppSettings.OpenOnComplete Then
            ' As the player's open-folder: a folder that does not open (under Mono) is left alone.
            Try
                Using pro = Process.Start(folder)
                End Using
            Catch
            End Try
        End If
        FormScheduleTaskCountDown.CountDownFinishTask(Converttp.FindForm()).ExecuteTask()
    End Sub

    Private Function GetNameFilefirst() As String
        Dim newfile As String = String.Empty
        ' Drops the text from the last dot, so "clip.part1.mp4" gives "clip.part1". A name with no
        ' dot is kept whole.
        newfile = IO.Path.GetFileNameWithoutExtension(Converttp.Docs.Item(0).SourceInfo.FileName)
        Return newfile
    End Function
#End Region

#Region "停止处理文件"
    Public Sub StopConvertAll()
        convertcancel = True
        For Each item In Converttp.lv_source.ItemsList
            StopConverterOne(item)
        Next
    End Sub

    Public Shared Sub StopConverterOne(item As ConvertItem)
        item.TaskItem.StopConvert()
    End Sub

#End Region

    Private Shared _converting As Boolean
    Private Shared _convertingOn As Boolean
    Public Shared convertcancel As Boolean
    Private Shared _isSuccess As Boolean

    Public Shared Property IsConverting As Boolean
        Get
            Return _converting
        End Get
        Set(value As Boolean)
            _converting = value
        End Set
    End Property

    Public Shared Property IsConvertingOn As Boolean
        Get
            Return _convertingOn
        End Get
        Set(value As Boolean)
            _convertingOn = value
        End Set
    End Property

    Public Shared Property IsSuccess As Boolean
        Get
            Return _isSuccess
        End Get
        Set(value As Boolean)
            _isSuccess = value
        End Set
    End Property

    Private TaskItems As List(Of ConvertTask)
    Private in_files As List(Of String)
    Private _FrmProgress As FormProgress
End Class
