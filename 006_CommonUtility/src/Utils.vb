Imports System.IO
Imports System.Text

''' <summary>
''' File, platform and text helpers used by Config, License and MessagePro, with the INI store
''' behind IniFile and Config.
''' </summary>
Public Module Utils

    Public Function Is64BitOperatingSystem() As Boolean
        Return Environment.Is64BitOperatingSystem
    End Function

    ''' <summary>
    ''' A missing file is left alone, as with the Win32 call of this name.
    ''' </summary>
    Public Sub DeleteFile(path As String)
        If File.Exists(path) Then File.Delete(path)
    End Sub

    ''' <summary>
    ''' A missing file is left alone, so attributes set before the file is first written are lost.
    ''' </summary>
    Public Sub SetFileAttributes(path As String, attributes As FileAttributes)
        If File.Exists(path) Then File.SetAttributes(path, attributes)
    End Sub

    ''' <summary>
    ''' Encrypts as Cryptos.CryptoString.Enctrypt does. An empty key uses its built-in key, so
    ''' CryptoString.Decrypt reads the result back; any other key is cut or zero-padded to 16 bytes.
    ''' </summary>
    Public Function EncryptString(text As String, key As String) As String
        If String.IsNullOrEmpty(key) Then Return Cryptos.CryptoString.Enctrypt(text)
        Dim keyBytes As Byte() = Encoding.ASCII.GetBytes(key)
        Array.Resize(keyBytes, 16)
        Return Cryptos.CryptoString.Enctrypt(text, keyBytes)
    End Function

    ''' <summary>
    ''' INI files read and written in managed code: "[section]" lines, each followed by its
    ''' "key=value" lines. Section and key names match in any letter case.
    ''' </summary>
    Public Class INI

        ''' <summary>
        ''' Returns the value with surrounding whitespace trimmed, or defaultValue when the file,
        ''' the section or the key is missing.
        ''' </summary>
        Public Shared Function GetINI(section As String, key As String, defaultValue As String, file As String) As String
            If Not IO.File.Exists(file) Then Return defaultValue
            Dim lines As String() = IO.File.ReadAllLines(file)
            Dim sectionEnd As Integer
            Dim index As Integer = FindKey(lines, section, key, sectionEnd)
            If index < 0 Then Return defaultValue
            Return lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim()
        End Function

        ''' <summary>
        ''' Replaces the key's line, or adds it at the end of its section, adding the section and
        ''' the file when missing. Other lines stay as they are.
        ''' </summary>
        Public Shared Sub WriteINI(section As String, key As String, value As String, file As String)
            Dim lines As New List(Of String)
            If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
            Dim sectionEnd As Integer
            Dim index As Integer = FindKey(lines, section, key, sectionEnd)
            Dim entry As String = key & "=" & value
            If index >= 0 Then
                lines(index) = entry
            ElseIf sectionEnd >= 0 Then
                lines.Insert(sectionEnd + 1, entry)
            Else
                lines.Add("[" & section & "]")
                lines.Add(entry)
            End If
            ' OpenOrCreate, not Create, so a hidden file (License) can be rewritten on Windows.
            Using stream As New FileStream(file, FileMode.OpenOrCreate, FileAccess.Write), writer As New StreamWriter(stream)
                stream.SetLength(0)
                For Each line As String In lines
                    writer.WriteLine(line)
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Returns the index of the key's line in section, or -1. sectionEnd is set to the last
        ''' non-blank line of the section (its header when it has none), or -1 with no section.
        ''' </summary>
        Private Shared Function FindKey(lines As IList(Of String), section As String, key As String, ByRef sectionEnd As Integer) As Integer
            Dim inSection As Boolean = False
            sectionEnd = -1
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                    If inSection Then sectionEnd = i
                ElseIf inSection AndAlso line.Length > 0 Then
                    sectionEnd = i
                    Dim eq As Integer = line.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
                End If
            Next
            Return -1
        End Function
    End Class
End Module
