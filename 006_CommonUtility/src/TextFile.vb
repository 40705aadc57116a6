#Region " Imports "

Imports System.IO
Imports log4net
#End Region


Public Module TextFile

    ''' <summary>
    ''' Reads back what WriteTemp stored for this user under CommonApplicationData, or returns
    ''' Nothing if no file exists. StreamReader detects the Unicode byte order mark that WriteTemp
    ''' writes.
    ''' </summary>
    Public Function ReadTemp(user As String) As String
        Dim sPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

        Dim fi As FileInfo
        Dim readString As String
        fi = New FileInfo(GetTempFilePath(sPath, user))
        If Not fi.Exists Then
            Return Nothing
        Else
            ' Read by stream
            Dim sr As StreamReader = New StreamReader(New FileStream(fi.ToString(), FileMode.Open))
            readString = sr.ReadToEnd()
            sr.Close()
        End If
        Return readString
    End Function

    ''' <summary>
    ''' Creates the log file or appends to it, one timestamped line per call. Returns True only when
    ''' the line was written, swallows errors, and closes the writer either way.
    ''' </summary>
    Public Function WriteLog(ByVal _LogFile As String, ByVal Msg As String) As Boolean
        Dim written As Boolean = False
        Dim sw As StreamWriter = Nothing
        Try
            If Not File.Exists(_LogFile) Then
                sw = File.CreateText(_LogFile)
            Else
                sw = File.AppendText(_LogFile)
            End If

            Dim now As DateTime = DateTime.Now
            sw.WriteLine("LogTime:" + now.ToString() + " " + "Msg:" + Msg)
            written = True
        Catch ex As Exception

        End Try
        If sw IsNot Nothing Then
            sw.Close()
        End If
        Return written
    End Function

    Public Sub WriteTemp(user As String, password As String)
        Dim sPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

        Dim tempFilePath As String = GetTempFilePath(sPath, user)
        If Not File.Exists(tempFilePath) Then
            File.Create(tempFilePath).Close()
        End If
        ' FileMode.Create truncates an existing file, so each call replaces the previous content.
        Dim fs As FileStream = New FileStream(tempFilePath, FileMode.Create)
        Dim sw As StreamWriter = New StreamWriter(fs, System.Text.Encoding.Unicode)
        sw.Write(password)
        sw.Flush()
        sw.Close()
    End Sub

    Private Function GetTempFilePath(sPath As String, user As String) As String
        Dim baseDir As String = Path.GetFullPath(sPath).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullPath As String = Path.GetFullPath(sPath & "\" & user & ".tmp")
        If Not fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
            Throw New ArgumentException("Invalid user name.", "user")
        End If
        Return fullPath
    End Function

End Module
