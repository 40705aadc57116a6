' Splits and inspects path strings, creates a file's parent folder and shows a folder or file in
' Explorer. The string helpers only search for the last slash or dot and never touch the disk, and
' GetFileTitle reuses GetFileDirAndName's slash rules. The disk and Explorer operations catch
' their own exceptions and log them through the shared logger instead of throwing.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports log4net

Public Module FileDirectoryHelper
    Private Log As ILog = LogManager.GetLogger(GetType(FileDirectoryHelper))

    ''' <summary>
    ''' For "C:\logs\a.txt" this creates "C:\logs". A bare "a.txt" has no directory part, so nothing
    ''' happens.
    ''' </summary>
    Public Sub CreateDirForFilePath(filePath As String)
        If String.IsNullOrEmpty(filePath) Then
            Return
        End If
        Dim fdir = Path.GetDirectoryName(filePath)

        If Not String.IsNullOrEmpty(fdir) AndAlso Not Directory.Exists(fdir) Then
            Try
                Directory.CreateDirectory(fdir)
                Log.InfoFormat("Create dir:{0}", fdir)
            Catch ex As Exception
                Log.WarnFormat("Failed to create dir:{0}, reason:{1}", fdir, ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Backslash is searched first, and forward slash only when no backslash exists.
    ''' "C:\data\a.txt" gives dir "C:\data\" (slash kept) and name "a.txt". A trailing slash leaves
    ''' name empty, and a slash at index 0, or no slash at all, makes the whole string the name.
    ''' </summary>
    Public Sub GetFileDirAndName(fullPath As String, <Out> ByRef dir As String, <Out> ByRef name As String)
        dir = ""
        name = ""
        If String.IsNullOrEmpty(fullPath) Then
            Return
        End If

        Dim slashIdx = fullPath.LastIndexOf("\"c)
        If slashIdx = -1 Then
            slashIdx = fullPath.LastIndexOf("/"c)
        End If
        If slashIdx = -1 OrElse slashIdx = 0 Then
            name = fullPath
        ElseIf slashIdx = fullPath.Length - 1 Then
            dir = fullPath
        Else
            dir = fullPath.Substring(0, slashIdx + 1)
            name = fullPath.Substring(slashIdx + 1)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the leading dot, as in ".txt". Any exception yields an empty string.
    ''' </summary>
    Public Function GetFileExt(filePath As String) As String
        Try
            Return Path.GetExtension(filePath)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Cuts the name part at its last dot: "C:\x\a.b.txt" gives "a.b" and "a." gives "a". A name
    ''' with no dot is returned whole.
    ''' </summary>
    Public Function GetFileTitle(fullPath As String) As String
        Dim dirPart = ""
        Dim titlePart = ""
        GetFileDirAndName(fullPath, dirPart, titlePart)
        Dim title = ""

        If Not String.IsNullOrEmpty(titlePart) Then
            Dim pointIdx = titlePart.LastIndexOf("."c)
            If pointIdx = -1 Then
                title = titlePart
            ElseIf pointIdx <> titlePart.Length - 1 Then
                title = titlePart.Substring(0, pointIdx)
            Else
                title = titlePart.Substring(0, pointIdx)
            End If
        End If

        Return title
    End Function

    ''' <summary>
    ''' Unlike GetFileExt, ext has no dot: "a.tar.gz" gives "a.tar" and "gz". The dot is searched
    ''' across the whole string, so pass a bare file name.
    ''' </summary>
    Public Sub GetFileTitleAndExt(fileName As String, <Out> ByRef title As String, <Out> ByRef ext As String)
        title = ""
        ext = ""
        If String.IsNullOrEmpty(fileName) Then
            Return
        End If

        Dim loc = fileName.LastIndexOf("."c)
        If loc = -1 Then
            title = fileName
        Else
            If loc = fileName.Length - 1 Then
                title = fileName.Substring(0, loc)
            Else
                title = fileName.Substring(0, loc)
                ext = fileName.Substring(loc + 1)
            End If
        End If
    End Sub

    Public Function IsValidDir(path As String) As Boolean
        If String.IsNullOrEmpty(path) Then
            Return False
        End If

        Return Directory.Exists(path)
    End Function

    ''' <summary>
    ''' An existing targetFile takes precedence and is selected in a new window. Otherwise an
    ''' existing folder is opened, and if neither exists nothing happens.
    ''' </summary>
    Public Sub OpenDirectory(dirPath As String, Optional targetFile As String = "")
        Try
            If Not String.IsNullOrEmpty(targetFile) AndAlso File.Exists(targetFile) Then
                Process.Start("explorer.exe", String.Format("/n,/e,/select,{0}", targetFile))
            ElseIf Directory.Exists(dirPath) Then
                Process.Start("explorer.exe", String.Format("/e,""{0}"",/n", dirPath))
            End If
        Catch ex As Exception
            Log.ErrorFormat("Failed to open directory:{0}, or open file:{1}, reason:{2}", dirPath, targetFile, _
                ex.Message)
        End Try
    End Sub
End Module
