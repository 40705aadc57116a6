Imports System.IO
Imports System.Security.AccessControl

Public Class DirectoryHelper

    ''' <summary>
    ''' 复制文件夹
    ''' </summary>
    ''' <param name="srcdir">Source path.</param>
    ''' <param name="desdir">Destination path.</param>
    Public Shared Sub CopyDirectory(srcdir As String, desdir As String)
        ' Copies srcdir as a folder inside desdir: for srcdir C:\a\data and desdir D:\out or
        ' D:\out\, files land in D:\out\data.
        Dim folderName As String = srcdir.Substring(srcdir.LastIndexOf("\") + 1)

        Dim desfolderdir As String = desdir + "\" + folderName

        If desdir.LastIndexOf("\") = (desdir.Length - 1) Then
            desfolderdir = desdir + folderName
        End If
        Dim filenames As String() = Directory.GetFileSystemEntries(srcdir)

        For Each entry As String In filenames
            ' Any entry that is not a directory is copied as a file. The destination folder is
            ' created only once a file needs it, so an empty srcdir creates nothing.
            If Not Directory.Exists(entry) Then
                ' Copy files.
                Dim destFile As String = desfolderdir + "\" + entry.Substring(entry.LastIndexOf("\") + 1)
                If Not Directory.Exists(desfolderdir) Then
                    Directory.CreateDirectory(desfolderdir)
                End If
                ' File.Copy does not overwrite, so an existing destination file throws and stops
                ' the copy.
                File.Copy(entry, destFile)
            Else
                ' Recurse directories.
                Dim destSubDir As String = desfolderdir + "\" + entry.Substring(entry.LastIndexOf("\") + 1)
                If Not Directory.Exists(destSubDir) Then
                    Directory.CreateDirectory(destSubDir)
                End If
                ' Passing desfolderdir makes the recursive call rebuild the same destSubDir path.
                ' That folder was created first, so empty subfolders are kept.
                CopyDirectory(entry, desfolderdir)
            End If
        Next entry
    End Sub

    ''' <summary>
    ''' 删除文件夹
    ''' </summary>
    ''' <param name="deleteDirectory">Path to delete.</param>
    Public Shared Sub DeleteFolder(deleteDirectory As String)
        If Directory.Exists(deleteDirectory) Then
            Dim strs As String() = Directory.GetFileSystemEntries(deleteDirectory)
            For Each sfilename As String In strs
                If File.Exists(sfilename) Then
                    ' Resetting the attributes lets read-only files be deleted.
                    File.SetAttributes(sfilename, FileAttributes.Normal)
                    File.Delete(sfilename)
                Else
                    DeleteFolder(sfilename)
                End If
            Next
            ' Children are removed first, so this non-recursive delete sees an empty folder. A
            ' path that does not exist is a no-op.
            Directory.Delete(deleteDirectory)
        End If
    End Sub
End Class
