' Routes log text through System.Diagnostics.Trace to a file chosen by SetLogFile. It keeps one
' TextWriterTraceListener in shared state, so repeated calls swap the file instead of stacking
' listeners. WriteLine and its wrappers tag each line with its level, and DEBUG lines are written
' only while IsDebug is True.
Namespace MessagePro
Public Class LogManager
    Private Shared logFile As String
    Private Shared isInitialized As Boolean
    Private Shared traceListener As System.Diagnostics.TextWriterTraceListener

    Public Shared Property IsDebug As Boolean
    Public Shared ReadOnly Property LogFileName() As String
        Get
            Return logFile
        End Get
    End Property

    ''' <summary>
    ''' Returns False only after initialization with an empty name. Before SetLogFile, a Nothing
    ''' name finds no file, and the method returns True.
    ''' </summary>
    Public Shared Function ClearLog() As Boolean
        If isInitialized AndAlso String.IsNullOrEmpty(logFile) Then
            Return False
        End If

        If IO.File.Exists(logFile) Then IO.File.Delete(logFile)
        Return True
    End Function

    Public Shared Sub SetLogFile(ByVal fileName As String)
        If traceListener IsNot Nothing Then
            System.Diagnostics.Trace.Listeners.Remove(traceListener)
            traceListener.Close()
            traceListener = Nothing
        End If
        logFile = fileName
        ' The old file is deleted before the listener for it is created. Each call replaces
        ' the listener added by the previous call.
        LogManager.ClearLog()

        ' logFile already holds the new name, so ClearLog has deleted any existing file at this
        ' path, and the listener starts from an empty file.
        Dim tr As New System.Diagnostics.TextWriterTraceListener(fileName)
        System.Diagnostics.Trace.Listeners.Add(tr)
        traceListener = tr
        ' AutoFlush pushes each Trace line to the file immediately rather than waiting for the
        ' listener to close.
        System.Diagnostics.Debug.AutoFlush = True
        System.Diagnostics.Trace.AutoFlush = True
        isInitialized = True
    End Sub

    Public Shared Function WriteLine(ByVal str As String, Optional ByVal it As InfoType = InfoType.INFO) As Boolean
        If isInitialized AndAlso String.IsNullOrEmpty(logFile) Then
            Return False
        End If

        ' Trace.WriteLine reaches every registered Trace listener, not only this file. A DEBUG
        ' line with IsDebug False is dropped, yet the function still returns True.
        Select Case it
            Case InfoType.DEBUG
                If Not LogManager.IsDebug Then Exit Select
                System.Diagnostics.Trace.WriteLine("[DEBUG] " + str)
            Case InfoType.INFO
                System.Diagnostics.Trace.WriteLine("[INFO] " + str)
            Case InfoType.WARNING
                System.Diagnostics.Trace.WriteLine("[WARNING] " + str)
            Case InfoType.ERROR
                System.Diagnostics.Trace.WriteLine("[ERROR] " + str)
        End Select

        Return True
    End Function

    Public Shared Function WriteLineDebug(ByVal str As String) As Boolean
        Return LogManager.WriteLine(str, InfoType.DEBUG)
    End Function

    Public Shared Function WriteLineError(ByVal str As String) As Boolean
        Return LogManager.WriteLine(str, InfoType.ERROR)
    End Function

    Public Shared Function WriteLineWarning(ByVal str As String) As Boolean
        Return LogManager.WriteLine(str, InfoType.WARNING)
    End Function
End Class
End Namespace
