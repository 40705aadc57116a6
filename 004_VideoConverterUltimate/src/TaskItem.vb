Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports Apowersoft.Media.FFMpeg
Imports Apowersoft.Common.Interop
Imports log4net
Imports ProfileManager
Imports PublicUntility.Helper
Imports VideoConverterUltimate.Events
Imports VideoConverterUltimate.Tasks

Public Class TaskItem
    Inherits BindableBase

    ''' <summary>
    ''' Validating is the zero value, so a new item reports Validating until ConvertState is first
    ''' assigned.
    ''' </summary>
    Public Enum TaskState
        Validating = 0
        Invalid
        Valid
        Waiting
        Converting
        ConvertSuspend
        ConvertSuccessful
        ConvertFailed
    End Enum

    Public Event ConvertStateChanged As EventHandler
    Public Event ConvertTaskChanged As EventHandler
    Public Event StateChanged As EventHandler
    Public Event ThumbChanged As EventHandler

    Public Event ProgressChanged As EventHandler
    ''' <summary>
    ''' Both semaphores are shared by every TaskItem and allow one holder, so parameter setup and
    ''' conversion each run for only one item at a time across the whole queue.
    ''' </summary>
    Private Shared ReadOnly SemaphoreInitialize As New SemaphoreSlim(1, 1)
    Private Shared ReadOnly SemaphoreConvert As New SemaphoreSlim(1, 1)
    Private ReadOnly _bwTaskInitialize As BackgroundWorker
    Private ReadOnly _guid As Guid
    Private Shared AnotarLogger As ILog
    Public ReadOnly FileInfo As FileInfo
    Public Property WatermarksSource As BindingSource

    Public Property CustomAudioBitRate As Integer?
    Public Property CustomVideoBitRate As Integer?
    Public Property InitTime As DateTimeOffset
    Public Property IsCrop As Boolean = True
    Public Property IsCropOriginal As Boolean = True
    Public Property IsTrimKeep As Boolean = True
    Public Property NeedThumbnail As Boolean = True
    Public Property Quality As Integer

    Public Property OriginalConvertTask As ConvertTask
    Public Property SettingTaskAudio As Boolean = True
    Public Property SettingTaskSubtitle As Boolean = True

    Private _videoConvertClass As VideoConvert
    Private videoConverter As VideoConvert

    Private _forConverter As Boolean
    Private _inDuration As TimeSpan
    Private _inFileSize As Long
    Private _inFormat As String
    Private _inResolution As String
    Private _isAudio As Boolean
    Private _isToAudio As Boolean
    Private _outDuration As TimeSpan
    Private _outFileSize As Long
    Private _outFormat As String
    Private _outResolution As String
    Private _elapsedTime As TimeSpan
    Private _progress As Double
    Private _remainingTime As TimeSpan
    Private _state As TaskState
    Private _task As ConvertTask
    Private _thumb As Image
    Private _stopped As Boolean
    Private _convertStartTime As DateTimeOffset
    Shared Sub New()
        AnotarLogger = LogManager.GetLogger("VideoConverterUltimate.TaskItem")
    End Sub

    Public Sub New(ByVal filePath As String)
        ' FileInfo throws for a null, empty or malformed path, but the file does not need to exist
        ' yet.
        FileInfo = New FileInfo(filePath)
        _guid = Guid.NewGuid()
        InitTime = DateTimeOffset.Now
        _bwTaskInitialize = New BackgroundWorker()
        AddHandler _bwTaskInitialize.DoWork, Sub() Thumb = CapturePicture(Task)
    End Sub


    ''' <summary>
    ''' Sets Stopped, so a DoConvert call still waiting for the slot is skipped, and aborts a running
    ''' conversion.
    ''' </summary>
    Public Sub StopConvert()
        Stopped = True
        If Task IsNot Nothing Then Task.Abort()
        Progress = 0
    End Sub


    ''' <summary>
    ''' Setup runs under SemaphoreInitialize, then the item waits its turn under SemaphoreConvert. A
    ''' setup failure is only logged, and the item still goes to Waiting and converts.
    ''' </summary>
    Public Sub DoConvert(Optional tempDir As String = Nothing)
        ' [single thread] setting task param
        SemaphoreInitialize.Wait()
        Try
            SetConvertOutParams(OriginalConvertTask)
            OriginalConvertTask.SetProgressChangedHandler(AddressOf ConvertOnProgressChanged)

            ' Nothing leaves the task's current temp folder unchanged.
            If tempDir IsNot Nothing Then Task.AutoRunTempDir = tempDir


        Catch ex As Exception
            AnotarLogger.Error(ex)
        Finally
            ' StartConvert takes SemaphoreInitialize again. SemaphoreSlim is not reentrant, so it
            ' must be released here before StartConvert runs, or the call would block forever.
            SemaphoreInitialize.Release()
        End Try

        ConvertState = TaskState.Waiting
        Thread.Sleep(1000)
        ' Items queued through DoConvert block here until the running conversion releases the
        ' slot.
        SemaphoreConvert.Wait()
        Try
            ' Stopped is checked only after the slot is acquired, so an item stopped while queued
            ' is skipped without converting.
            If Stopped Then ConvertState = TaskState.ConvertFailed : Exit Try
            StartConvert()
        Finally
            SemaphoreConvert.Release()
        End Try
    End Sub

    Private Sub OnProgressChanged()
        RaiseEvent ProgressChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' This returns the value of OriginalConvertTask.Convert() and leaves ConvertState at
    ''' ConvertSuccessful when it is 0 and the item was not stopped, else at ConvertFailed. It does
    ''' not take SemaphoreConvert, so a direct call is not queued behind other items.
    ''' </summary>
    Public Function StartConvert(Optional tempDir As String = Nothing, Optional handler As VideoProgressEventHandler = Nothing) As Integer
        SemaphoreInitialize.Wait()
        Try
            SetConvertOutParams(OriginalConvertTask)
            OriginalConvertTask.SetProgressChangedHandler(DirectCast([Delegate].Combine(New VideoProgressEventHandler(AddressOf ConvertOnProgressChanged), handler), VideoProgressEventHandler))

            If tempDir IsNot Nothing Then Task.AutoRunTempDir = tempDir


        Catch ex As Exception
            AnotarLogger.Error(ex)
        Finally
            SemaphoreInitialize.Release()
        End Try

        ConvertState = TaskState.Converting
        _convertStartTime = DateTimeOffset.Now
        Dim result = OriginalConvertTask.Convert()
        If File.Exists(TargetFile) Then OutFileSize = New FileInfo(TargetFile).Length
        ConvertState = If(result = 0 AndAlso Not Stopped, TaskState.ConvertSuccessful, TaskState.ConvertFailed)
        ' Progress counts the source's seconds, which a trim or a speed change shortens.
        If ConvertState = TaskState.ConvertSuccessful Then Progress = 100
        Return result
    End Function

    ''' <summary>
    ''' A task whose probe found the source to be media; the probe of any other file throws.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Private Shared Function IsValidMedia(convertTask As Object) As Boolean
        Return TypeOf convertTask Is ConvertTask
    End Function

    Public Shared Function CheckMediaInfo(filePath As String) As Boolean
        Dim probe As ConvertTask = Nothing
        Try
            probe = New ConvertTask(filePath)
        Catch ex As InvalidDataException
            AnotarLogger.Info("Not media: " & filePath, ex)
        End Try
        Return IsValidMedia(probe)
    End Function

    Public Function IsValidMedia() As Boolean
        Return IsValidMedia(Task)
    End Function


    ''' <summary>
    ''' The source as the probe of Task found it.
    ''' </summary>
    Private Sub SetInParams(Optional showingOnly As Boolean = False)
        _forConverter = True
        Dim info = Task.SourceInfo
        InDuration = TimeSpan.FromSeconds(info.Duration)
        InFileSize = FileInfo.Length
        InFormat = FileInfo.Extension.TrimStart("."c).ToUpperInvariant()
        IsAudio = info.VideoWidth = 0
        InResolution = If(IsAudio, String.Empty, info.VideoWidth & "x" & info.VideoHeight)
    End Sub

    ''' <summary>
    ''' The output as OutProfile's preset gives it; a preset without a frame size keeps the source's.
    ''' </summary>
    Friend Sub SetOutParams(Optional showingOnly As Boolean = False)
        _forConverter = False
        Dim video = OutProfile?.Presets?.FirstOrDefault()?.Video
        IsToAudio = OutProfile IsNot Nothing AndAlso OutProfile.Type = Profile.FormatType.Audio
        OutFormat = OutProfile?.Name
        OutResolution = If(IsToAudio, String.Empty, If(String.IsNullOrEmpty(video?.Width), EditedResolution(), video.Width & "x" & video.Height))
        OutDuration = EditedDuration()
    End Sub

    ''' <summary>
    ''' The source's frame size after the crop and a quarter turn of EditConfig.
    ''' </summary>
    Private Function EditedResolution() As String
        If Task Is Nothing OrElse IsAudio Then Return InResolution
        Dim crop = EditConfig.Crop
        Dim size = If(crop.IsCrop, New Size(crop.Width, crop.Height), New Size(Task.SourceInfo.VideoWidth, Task.SourceInfo.VideoHeight))
        If EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode3 OrElse EditConfig.Rotation.RotateStyle = EnumVideoOption.RotateMode4 Then size = New Size(size.Height, size.Width)
        Return size.Width & "x" & size.Height
    End Function

    ''' <summary>
    ''' The length that the saved trim keeps of the source (Keep: the clips, Remove: the rest), at
    ''' the speed of EditConfig (slider 0-100 gives 0.5x-2x).
    ''' </summary>
    Private Function EditedDuration() As TimeSpan
        Dim clips = If(Task?.SavedCutClips, New CutClip() {})
        Dim inClips = TimeSpan.FromTicks(clips.Sum(Function(c) Math.Min(c.Stop.Ticks, InDuration.Ticks) - Math.Max(c.Start.Ticks, 0)))
        Dim kept = If(clips.Length = 0, InDuration, If(Task.SavedCutClipsStyle = CutClipsStyle.Remove, InDuration - inClips, inClips))
        Return TimeSpan.FromSeconds(kept.TotalSeconds / Math.Pow(2, (EditConfig.Tempo.PerCent - 50) / 50.0))
    End Function

    Public Property OutputMediaFileSize As Long

    Private Sub SetOutParams1(Optional showingOnly As Boolean = False)
        _forConverter = False
    End Sub

    ''' <summary>
    ''' The folder is prepared only when output does not go beside the source file. The output is
    ''' the source's name with the profile's extension, encoded with the profile's options.
    ''' </summary>
    Private Sub SetConvertOutParams(convertTask As ConvertTask)
        Dim savePath As String = Settings.SaveToFolderPath
        Dim profile = OutProfile
        convertTask.EditConfig = EditConfig
        convertTask.Watermarks = CustomWatermarks.Where(Function(w) w.Enabled AndAlso w.IsAvailable).Select(Function(w) w.ToWatermarkParam()).ToArray()
        convertTask.Subtitle = Subtitle

        If Not Settings.IsSaveToOriginalFolder AndAlso Not Directory.Exists(savePath) Then
            Try
                Directory.CreateDirectory(savePath)
            Catch ex As Exception
                AnotarLogger.Error("Create folder failed.", ex)
                ' If the chosen save folder cannot be created, output falls back to the profile's
                ' AutoFolder. An exception from creating that folder is not caught here and
                ' reaches the caller.
                savePath = profile.AutoFolder
                If Not Directory.Exists(savePath) Then Directory.CreateDirectory(savePath)
            End Try
        End If
        If Settings.IsSaveToOriginalFolder Then savePath = FileInfo.DirectoryName
        TargetFile = Path.Combine(savePath, Path.GetFileNameWithoutExtension(FileInfo.Name) & "." & profile.Extension)
        convertTask.OutputPath = TargetFile
        convertTask.OutputOptions = String.Join(" ", profile.Vf, profile.Af)
        ' A size chosen in FormConvertSizeLimit overrides the preset's video bit rate (ffmpeg keeps the last -b:v).
        If CustomVideoBitRate.HasValue Then convertTask.OutputOptions &= " -b:v " & CustomVideoBitRate.Value & "k"
        If AppSettings.UseProcessorsEnabled Then convertTask.OutputOptions &= " -threads " & CInt(Val(AppSettings.UseProcessorsNum))
    End Sub

    ''' <summary>
    ''' Synchronized on a Shared method locks on the type, so captures from all items run one at a
    ''' time.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    <CLSCompliant(False)>
    Public Shared Function CapturePicture(convertTask As ConvertTask, Optional pathOrExt As String = "png", Optional milliseconds As Long = -1, Optional autoDeleteFile As Boolean = True, Optional scaleToFitMainForm As Boolean = False) As Image
        Dim screenFile = Utils.CaptureScreen(pathOrExt, convertTask, milliseconds)
        ' If no frame file was produced, the result is Nothing rather than an exception.
        If Not File.Exists(screenFile) Then Return Nothing
        Dim capturedImage = Image.FromFile(screenFile)
        If autoDeleteFile Then Utils.TryDelete(capturedImage, screenFile)

        If Not scaleToFitMainForm Then Return capturedImage
        Return Utils.ScaleRatioImageToFitWinform(capturedImage)
    End Function

    ''' <summary>
    ''' Stopped is polled on every progress report, so a stop takes effect at the next report rather
    ''' than immediately.
    ''' </summary>
    Private Sub ConvertOnProgressChanged(data As Progress_EventData, eventArgs As EventArgs)
        If Stopped Then Task.Abort()
        ElapsedTime = DateTimeOffset.Now - _convertStartTime
        ' Progress is in percent of the source's duration.
        Progress = Math.Min(100, data.p_length * 100 / InDuration.TotalSeconds)
        If Progress > 0 Then RemainingTime = TimeSpan.FromTicks(CLng(ElapsedTime.Ticks * (100 - Progress) / Progress))
    End Sub

    ''' <summary>
    ''' The task is both the one that converts (OriginalConvertTask) and the one that trim and edit
    ''' change (Task), so their edits reach the conversion.
    ''' </summary>
    <CLSCompliant(False)>
    Protected Friend Sub SetTask(task As ConvertTask)
        If Equals(task, Nothing) Then Return
        OriginalConvertTask = task
        Me.Task = task
        SetInParams()
        SetOutParams()
        ConvertState = TaskState.Valid
        ' The row's thumbnail is a frame of the source, captured by the idle worker.
        If NeedThumbnail AndAlso Not IsAudio AndAlso Not _bwTaskInitialize.IsBusy Then _bwTaskInitialize.RunWorkerAsync()
    End Sub


    <CLSCompliant(False)>
    Public Property Task As ConvertTask
        Get
            Return _task
        End Get
        Set
            ' Reassigning the same task is ignored, so handlers are not rewired and no change is
            ' signalled.
            If Equals(value, _task) Then Return
            If _task IsNot Nothing Then RemoveHandler _task.ProgressChanged, AddressOf ConvertOnProgressChanged
            _task = value
            OnConvertTaskChanged()
        End Set
    End Property


    Public Property Thumb As Image
        Get
            Return _thumb
        End Get
        Private Set
            If Equals(value, _thumb) Then Return
            _thumb = value
            RaiseEvent ThumbChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property RemainingTime As TimeSpan
        Get
            Return _remainingTime
        End Get
        Private Set
            SetProperty(_remainingTime, value)
        End Set
    End Property

    Public Property ElapsedTime As TimeSpan
        Get
            Return _elapsedTime
        End Get
        Private Set
            SetProperty(_elapsedTime, value)
        End Set
    End Property


    Public Property InDuration As TimeSpan
        Get
            Return _inDuration
        End Get
        Private Set
            SetProperty(_inDuration, value)
        End Set
    End Property

    Public Property InFileSize As Long
        Get
            Return _inFileSize
        End Get
        Private Set
            SetProperty(_inFileSize, value)
        End Set
    End Property

    Public Property InFormat As String
        Get
            Return _inFormat
        End Get
        Private Set
            SetProperty(_inFormat, value)
        End Set
    End Property

    Public Property InResolution As String
        Get
            Return _inResolution
        End Get
        Private Set
            SetProperty(_inResolution, value)
        End Set
    End Property

    Public Property IsAudio As Boolean
        Get
            Return _isAudio
        End Get
        Private Set
            SetProperty(_isAudio, value)
        End Set
    End Property

    Public Property IsToAudio As Boolean
        Get
            Return _isToAudio
        End Get
        Private Set
            SetProperty(_isToAudio, value)
        End Set
    End Property

    Public Property OutDuration As TimeSpan
        Get
            Return _outDuration
        End Get
        Private Set
            SetProperty(_outDuration, value)
        End Set
    End Property

    Public Property OutFileSize As Long
        Get
            Return _outFileSize
        End Get
        Private Set
            SetProperty(_outFileSize, value)
        End Set
    End Property

    Public Property OutFormat As String
        Get
            Return _outFormat
        End Get
        Private Set
            SetProperty(_outFormat, value)
        End Set
    End Property

    Public Property OutResolution As String
        Get
            Return _outResolution
        End Get
        Private Set
            SetProperty(_outResolution, value)
        End Set
    End Property

    Public Property Progress As Double
        Get
            Return _progress
        End Get
        Friend Set
            SetProperty(_progress, value)
            OnProgressChanged()
        End Set
    End Property

    Private _inProfile As Profile

    Public Property InProfile As Profile
        Get
            Return _inProfile
        End Get
        Private Set
            _inProfile = value
        End Set
    End Property

    Private _outProfile As Profile

    Public Property OutProfile As Profile
        Get
            Return _outProfile
        End Get
        Set
            _outProfile = value
            SetOutParams()
        End Set
    End Property

    Private _taskState As TaskState

    Public Property ConvertState As TaskState
        Get
            Return _taskState
        End Get
        Set
            ' ConvertStateChanged is raised on every assignment, even when the state is unchanged.
            SetProperty(_taskState, value)
            RaiseEvent ConvertStateChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property Stopped As Boolean
        Get
            Return _stopped
        End Get
        Set
            ' Assigning the current value is a no-op.
            If value = _stopped Then Return
            _stopped = value
        End Set
    End Property

#Region "Row, edit and trim members (SubConvertItem, FormEdit, FormTrim, FormPlayer)"

    ''' <summary>
    ''' The item as FormEdit and Watermark read it: the converting item and its source's video.
    ''' </summary>
    Public ReadOnly Property Chapter As TaskChapter
        Get
            Return New TaskChapter(Me)
        End Get
    End Property

    Public Property EditConfig As New EditConfig
    Public Property CustomWatermarks As New List(Of Watermark)
    ''' <summary>
    ''' The subtitle file burned into the output (FormEdit's subtitle tab), or Nothing.
    ''' </summary>
    Public Property Subtitle As ProfileManager.SubtitleInfo
    Public Property Override_Profile As Boolean
    ''' <summary>
    ''' Tag of the FormEdit tab that opens first.
    ''' </summary>
    Public Property EditTabSelectKey As String
    Public Property EditTag As Boolean
    Public Property DurationStart As Double
    Public Property DurationEnd As Double
    Public Property HasProcessedMiniute As Double

    Public Property StartTime As TimeSpan
    Public Property StopTime As TimeSpan
    ''' <summary>
    ''' The trim segments as text.
    ''' </summary>
    Public Property ClipText As String

    ''' <summary>
    ''' The output file of the conversion.
    ''' </summary>
    Public Property TargetFile As String

    Public ReadOnly Property Name As String
        Get
            Return FileInfo.Name
        End Get
    End Property

    ''' <summary>
    ''' Size of the source in megabytes.
    ''' </summary>
    Public ReadOnly Property FileSize As Double
        Get
            Return InFileSize / (1024 * 1024)
        End Get
    End Property

    Public ReadOnly Property VideoResolusion As String
        Get
            Return InResolution
        End Get
    End Property

    Public ReadOnly Property SourceFormat As String
        Get
            Return InFormat
        End Get
    End Property

    Public ReadOnly Property TotalDuration As TimeSpan
        Get
            Return InDuration
        End Get
    End Property

    Public ReadOnly Property FormattedDuration As String
        Get
            Return TotalDuration.ToString("hh\:mm\:ss")
        End Get
    End Property

    Public Function GetPlayDurationString() As String
        Return TotalDuration.ToString("hh\:mm\:ss\.fff")
    End Function

    ''' <summary>
    ''' Length of the output in seconds.
    ''' </summary>
    Public ReadOnly Property Duration As Double
        Get
            Return OutDuration.TotalSeconds
        End Get
    End Property

    ''' <summary>
    ''' File name of the output, or Nothing before it is set.
    ''' </summary>
    Public ReadOnly Property NewName As String
        Get
            Return Path.GetFileName(TargetFile)
        End Get
    End Property

    ''' <summary>
    ''' The output as the row shows it; a bit rate is known only where a custom one is set.
    ''' </summary>
    Public ReadOnly Property OutputSetting As OutputSetting
        Get
            Return New OutputSetting(OutFormat, OutResolution, CustomVideoBitRate.GetValueOrDefault(), CustomAudioBitRate.GetValueOrDefault())
        End Get
    End Property

    ''' <summary>
    ''' Puts the trim start and stop back on the whole source; the saved segments and ClipText stay
    ''' until FormTrim saves new ones.
    ''' </summary>
    Public Sub Reset()
        StartTime = TimeSpan.Zero
        StopTime = TotalDuration
    End Sub

    ''' <summary>
    ''' A run keeps its intermediate files only in AutoRunTempDir, which belongs to the caller of
    ''' DoConvert, so the item itself has none to delete.
    ''' </summary>
    Public Sub DeleteTempFiles()
    End Sub

#End Region

    Private Sub OnConvertTaskChanged()
        RaiseEvent ConvertTaskChanged(Me, EventArgs.Empty)
        If Task Is Nothing Then Return
        ' Removing the handler before adding it keeps at most one subscription per task, so
        ' progress is never handled twice.
        RemoveHandler Task.ProgressChanged, AddressOf ConvertOnProgressChanged
        AddHandler Task.ProgressChanged, AddressOf ConvertOnProgressChanged
    End Sub

End Class
