' Writes timestamped, level-tagged lines to the text file named by LogFile, opening and closing
' the file for each entry. The constructor first calls Check to remove an oversized file, then
' writes a blank separator line and header entries with the calling assembly, the version and the
' OS. Error, Info and Warn take a class and method name either from their arguments or from the
' stack frame one above themselves. They then all pass through the private Write, which swallows
' its own exceptions.
Imports System.Reflection

Namespace MessagePro
Public Class Log

#Region "Define Property"

    Public Property LogFile As String

#End Region

#Region "New"

    ''' <summary>
    ''' Check runs before any write, so an oversized file is removed and the session starts a fresh
    ''' one. Info("Begin") here finds a constructor at frame 1, which is not a MethodInfo, so the
    ''' header lines carry no class prefix.
    ''' </summary>
    Public Sub New(ByVal logfile As String, ByVal version As String)
        Me.LogFile = String.Empty
        Me.LogFile = logfile
        Check()
        newLine()
        Info("Begin")
        ' GetCallingAssembly names the assembly whose code called this constructor, not
        ' necessarily the assembly that holds Log.
        Info(System.Reflection.Assembly.GetCallingAssembly.FullName & ": " & version)

        Dim platform As String = "32-bit"
        ' Only a True result from Utils.Is64BitOperatingSystem changes the label; anything else is
        ' reported as 32-bit.
        If Utils.Is64BitOperatingSystem() Then
            platform = "64-bit"
        End If
        Info(Environment.OSVersion.ToString & " - " & platform)
    End Sub

#End Region

#Region "Difine Method"

    ''' <summary>
    ''' The limit is 1024*1024*4 = 4,194,304 bytes. A file of 4,194,305 bytes is passed to
    ''' Utils.DeleteFile, while one of exactly 4,194,304 bytes is kept. An empty LogFile or a
    ''' missing file does nothing, and any exception is ignored.
    ''' </summary>
    Public Sub Check()
        Try
            If Not String.IsNullOrEmpty(LogFile) Then
                If IO.File.Exists(LogFile) Then
                    Dim file As New IO.FileInfo(LogFile)
                    If file.Length > 1024 * 1024 * 4 Then
                        Utils.DeleteFile(LogFile)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "Code for ERROR"

    ' ****************************************************************
    ' * Method ERROR
    ' ****************************************************************
    Public Sub [Error](ByVal content As String)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            ' Frame 0 is this method and frame 1 is whoever called it, so a call from Parser.Load
            ' gives "Parser.Load(): text".
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            ' TryCast yields Nothing for a ConstructorInfo, which leaves both names empty, and the
            ' bare content is written below.
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex As Exception
        End Try

        If String.IsNullOrEmpty(strClass) OrElse String.IsNullOrEmpty(strFunc) Then
            Write("ERROR", content)
        Else
            Write("ERROR", String.Format("{0}.{1}(): {2}", strClass, strFunc, content))
        End If
    End Sub

    ' ****************************************************************
    ' * Method ERROR
    ' ****************************************************************
    Public Sub [Error](ByVal ex As Exception)
        ' A Nothing exception writes nothing at all.
        If ex Is Nothing Then
            Return
        End If

        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex2 As Exception
        End Try

        If Not (String.IsNullOrEmpty(strClass)) AndAlso Not (String.IsNullOrEmpty(strFunc)) Then
            Write("ERROR", String.Format("{0}.{1}(): {2}", strClass, strFunc, ex.ToString()))
        Else
            Write("ERROR", ex.ToString())
        End If
    End Sub

    ''' <summary>
    ''' The names supplied by the caller skip the stack walk entirely, so the prefix is whatever was
    ''' passed, even empty strings.
    ''' </summary>
    Public Sub [Error](ByVal className As String, ByVal funcName As String, ByVal content As String)
        Write("ERROR", String.Format("{0}.{1}(): {2}", className, funcName, content))
    End Sub
#End Region

#Region "Code for INFO"

    ' ****************************************************************
    ' * Method INFO
    ' ****************************************************************
    Public Sub Info(ByVal content As String)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex As Exception
        End Try

        If String.IsNullOrEmpty(strClass) OrElse String.IsNullOrEmpty(strFunc) Then
            Write("INFO", content)
        Else
            Write("INFO", String.Format("{0}.{1}(): {2}", strClass, strFunc, content))
        End If
    End Sub

    Public Sub Info(ByVal className As String, ByVal funcName As String, ByVal content As String)
        Write("INFO", String.Format("{0}.{1}(): {2}", className, funcName, content))
    End Sub
#End Region

#Region "Code for WRITE"
    ''' <summary>
    ''' When both arguments are empty, this writes the blank line that newLine relies on. Otherwise
    ''' the line is the millisecond timestamp, the level and the message joined by spaces and ended
    ''' with CRLF. An empty level with some message still gets a timestamp, followed by two spaces.
    ''' </summary>
    Private Sub Write(ByVal level As String, ByVal message As String)
        Try
            If Not String.IsNullOrEmpty(LogFile) Then
                If Not String.IsNullOrEmpty(level) OrElse Not String.IsNullOrEmpty(message) Then
                    message = Date.Now.ToString("yyyy/MM/dd HH:mm:ss.fff") + " " + level + " " + message + vbCrLf
                Else
                    message = vbCrLf
                End If
                ' AppendText creates a missing file, so after Check deletes it the next write
                ' starts a new one. Flushing and closing on each call means no handle stays open
                ' between entries.
                Dim sw As IO.StreamWriter = IO.File.AppendText(LogFile)
                sw.Write(message)
                sw.Flush()
                sw.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes content unchanged, using the enum member's name as the level text, so
    ''' enumLogType.WARN gives "WARN". No caller prefix is added.
    ''' </summary>
    Public Sub log(ByVal logType As enumLogType, ByVal content As String)
        Write(logType.ToString(), content)
    End Sub
    ' ****************************************************************
    ' * Method newLine
    ' ****************************************************************
    Public Sub newLine()
        Write(String.Empty, String.Empty)
    End Sub
#End Region

#Region "Code for WARNNING"
    ' ****************************************************************
    ' * Method WARNIMG
    ' ****************************************************************
    Public Sub Warn(ByVal content As String)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex As Exception
        End Try

        If String.IsNullOrEmpty(strClass) OrElse String.IsNullOrEmpty(strFunc) Then
            Write("WARN", content)
        Else
            Write("WARN", String.Format("{0}.{1}(): {2}", strClass, strFunc, content))
        End If
    End Sub

    Public Sub Warn(ByVal className As String, ByVal funcName As String, ByVal content As String)
        Write("WARN", String.Format("{0}.{1}(): {2}", className, funcName, content))
    End Sub
#End Region

#End Region

End Class
End Namespace
