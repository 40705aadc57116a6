' Launches a target through the application named in a ClassesRoot command string, and falls back
' to the shell's default handling when that fails. True means some start call returned without
' throwing.
Imports CommonUtility
Imports Microsoft.Win32

Namespace Global.ShellLaunch
    Friend Module ShellLauncher
        Public Function LaunchWithRegisteredApp(target As String, useStartInfo As Boolean) As Boolean
            Dim launched As Boolean = False
            Try
                Dim keyName As String = ""
                Dim command As String = Nothing
                Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName, False)
                    command = CStr(key.GetValue(Nothing, Nothing))
                End Using
                ' The path is taken from between the first pair of double quotes: "\"C:\app.exe\"
                ' \"%1\"" gives C:\app.exe. Any exception while reading or parsing sends control
                ' to the fallback.
                Dim appPath As String = command.Split(New Char() {""""c})(1)
                If Not useStartInfo Then
                    Process.Start(appPath, target)
                    launched = True
                Else
                    Dim proc As New Process()
                    proc.StartInfo.FileName = appPath
                    proc.StartInfo.Arguments = target
                    proc.Start()
                    launched = True
                    Return launched
                End If
            Catch ex As Exception
                Try
                    Process.Start(target)
                    launched = True
                Catch ex2 As Exception
                    launched = False
                End Try
            End Try
            Return launched
        End Function
    End Module
End Namespace
