' Opens folders, files and URLs through the Windows shell and deletes files. Folder selection uses
' the native shell API with item identifier lists built from paths and freed in Finally blocks.
' Web URLs go to a browser command read from the registry. SplitCommandLine splits that command
' with quote awareness by driving CommandLineSplit with a stateful separator test, and the URL is
' then put into the remaining arguments. Launch failures are logged or dropped rather than thrown.
Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports log4net

Public Partial Module FileManager
    Private Log As ILog = LogManager.GetLogger(GetType(FileManager))

    <DllImport("shell32.dll", EntryPoint:="ILCreateFromPath", CharSet:=CharSet.Unicode)> _
    Private Function ILCreateFromPath(pwszPath As String) As IntPtr
    End Function

    ''' <summary>
    ''' PreserveSig False turns a failing HRESULT into a thrown exception.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="SHOpenFolderAndSelectItems", CharSet:=CharSet.Unicode, _
     PreserveSig:=False)> _
    Private Sub SHOpenFolderAndSelectItems(pidlFolder As IntPtr, cidl As UInteger, <[In]> apidl As IntPtr(), _
     dwFlags As FolderSelectFlags)
    End Sub

    ''' <summary>
    ''' The lambda flips isInQuote at each qualifier and splits on a separator only outside quotes.
    ''' This works because CommandLineSplit calls it once per character, in order. "\"C:\Program
    ''' Files\b.exe\" -a \"%1\"" yields C:\Program Files\b.exe, -a and %1. Pieces left empty by
    ''' repeated spaces are dropped, and empty input gives an empty array.
    ''' </summary>
    Private Function SplitCommandLine(cmdline As String, Optional separator As Char = " "c, Optional qualifier As _
     Char = """"c) As String()
        Dim isInQuote As Boolean
        If String.IsNullOrEmpty(cmdline) Then
            Return New String(-1) {}
        End If

        isInQuote = False
        Return CommandLineSplit(cmdline, Function(c)
                                             If c = qualifier Then
                                                 isInQuote = Not isInQuote
                                             End If

                                             Return Not isInQuote AndAlso c = separator
                                         End Function).Select(Function(text) DequoteCommandLine(text.Trim(), qualifier)).Where(Function(arg) Not String.IsNullOrEmpty(arg)).ToArray()
    End Function

    ''' <summary>
    ''' Yields the pieces of cmd between the characters that isSeparator accepts, or all of cmd
    ''' when none does.
    ''' </summary>
    Private Function CommandLineSplit(cmd As String, isSeparator As Func(Of Char, Boolean)) As IEnumerable(Of String)
        If String.IsNullOrEmpty(cmd) Then
            Return Nothing
        End If

        Dim pieces As New List(Of String)()
        Dim cur As Integer = 0
        For idx = 0 To cmd.Length - 1
            If isSeparator(cmd(idx)) Then
                pieces.Add(cmd.Substring(cur, idx - cur))
                cur = idx + 1
            End If
        Next
        pieces.Add(cmd.Substring(cur))
        Return pieces
    End Function

    ''' <summary>
    ''' Removes one enclosing pair of qualifiers only when both ends carry it. A quoted abc becomes
    ''' abc, while text quoted on one side only, or a lone quote, comes back unchanged.
    ''' </summary>
    Private Function DequoteCommandLine(str As String, Optional qualifier As Char = """"c) As String
        If String.IsNullOrEmpty(str) Then
            Return String.Empty
        End If
        If str.Length < 2 OrElse Not str(0) = qualifier OrElse Not str(str.Length - 1) = qualifier Then
            Return str
        End If
        Return str.Substring(1, str.Length - 2)
    End Function

    Public Sub OpenFolderAndSelectFiles(folderOrFile As String, ParamArray filesToSelect As String())
        If Not Directory.Exists(folderOrFile) AndAlso Not File.Exists(folderOrFile) Then
            Return
        End If

        ' Every PIDL made by ILCreateFromPath is freed with FreeCoTaskMem in a Finally block, even
        ' when the shell call throws.
        Dim dirIdl As IntPtr = ILCreateFromPath(folderOrFile)
        Try

            If Directory.Exists(folderOrFile) Then
                ' Paths that do not exist are skipped. If none remain, Explorer simply opens the
                ' folder.
                Dim selectedFiles As IntPtr() = (From filePath In filesToSelect Where File.Exists(filePath)).[Select](Function(f) _
                    ILCreateFromPath(f)).ToArray()
                Try
                    If selectedFiles.Length <> 0 Then
                        SHOpenFolderAndSelectItems(dirIdl, CUInt(selectedFiles.Length), selectedFiles, Nothing)
                    Else
                        Process.Start("explorer.exe", String.Format("/e,""{0}"",/n", folderOrFile))
                    End If
                Finally
                    Array.ForEach(selectedFiles, New Action(Of IntPtr)(AddressOf Marshal.FreeCoTaskMem))
                End Try
            ElseIf File.Exists(folderOrFile) Then
                ' With a zero item count the shell opens the parent of the file's PIDL and selects
                ' that file.
                SHOpenFolderAndSelectItems(dirIdl, 0, Nothing, Nothing)
            End If
        Finally
            Marshal.FreeCoTaskMem(dirIdl)
        End Try
    End Sub

    ''' <summary>
    ''' Logs a failed launch, whereas OpenUrl does the same launch but drops failures silently.
    ''' </summary>
    Public Sub OpenLocalUrl(url As String)
        If String.IsNullOrEmpty(url) Then
            Return
        End If
        Try
            Process.Start(url)
        Catch ex As Exception
            Log.ErrorFormat("Failed to open url:{0}, reason:{1}", url, ex.Message)
        End Try
    End Sub

    Public Sub OpenWebUrl(url As String)
        If String.IsNullOrEmpty(url) Then
            Return
        End If

        ' Surrounding quotes are stripped so the URL is inserted bare.
        url = DequoteCommandLine(url.Trim(), """"c)

        Dim browserCommand As String = Nothing
        Try

            ' The lookup tries three sources in order: first the ProgId under the per-user http
            ' key, mapped to its open command under ClassesRoot, then ClassesRoot
            ' HTTP\Shell\open\command, then a per-user open command key. A registry exception
            ' resets the result to Nothing, so the next source is tried.
            Using regCurUser As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\AssociativeElements\http")

                If regCurUser IsNot Nothing Then

                    Using regChoice As RegistryKey = Registry.ClassesRoot.OpenSubKey(Convert.ToString(regCurUser.GetValue("ProgId")) + "\shell\open\command")

                        If regChoice IsNot Nothing Then
                            browserCommand = Convert.ToString(regChoice.GetValue(Nothing))
                        End If
                    End Using
                End If
            End Using
        Catch
            browserCommand = Nothing
        End Try

        If String.IsNullOrEmpty(browserCommand) Then
            Try

                Using regChoice As RegistryKey = Registry.ClassesRoot.OpenSubKey("HTTP\Shell\open\command")

                    If regChoice IsNot Nothing Then
                        browserCommand = Convert.ToString(regChoice.GetValue(Nothing))
                    End If
                End Using
            Catch
                browserCommand = Nothing
            End Try
        End If

        If String.IsNullOrEmpty(browserCommand) Then
            Try

                Using regHTML As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Javasoft\DeployXhtmlQuicklaunch\shell\open\command")

                    If regHTML IsNot Nothing Then
                        browserCommand = Convert.ToString(regHTML.GetValue(Nothing))
                    End If
                End Using
            Catch
                browserCommand = Nothing
            End Try
        End If

        Dim args As String() = SplitCommandLine(browserCommand, " "c, """"c)

        ' When no command was found the array is empty, and the URL goes to the shell's default
        ' handler.
        If args Is Nothing OrElse args.Length = 0 Then
            Process.Start(url)
            Return
        End If

        Dim cmd As String = String.Join(" ", args.Skip(1).ToArray())

        If Not cmd.Contains("${url}") Then

            If Not cmd.Contains("%1") Then
                cmd = cmd + " " + url
            Else
                cmd = cmd.Replace("%1", url)
            End If
        Else
            cmd = cmd.Replace("${url}", url)
        End If

        Process.Start(args(0), cmd)
    End Sub

    Public Sub OpenUrl(url As String)
        If Not String.IsNullOrEmpty(url) Then
            Try
                Process.Start(url)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes only a file that exists. Any exception is caught and dropped, so callers get no
    ''' signal of failure.
    ''' </summary>
    Public Sub RemoveFileDirectly(path As String)
        Try
            If File.Exists(path) Then
                File.Delete(path)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RemoveFileToRecycleBin(path As String)
    End Sub
End Module
