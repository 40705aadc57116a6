' Offers screen lock, sleep and shutdown for the running Windows machine through platform calls,
' and the three public methods log exceptions instead of throwing. Shutdown first takes the native
' route: it opens the current process token, enables the shutdown privilege on it, closes the
' token handle and asks Windows to shut down. If that final request reports failure, it falls back
' to running adb to power off the device adb is connected to. The logger is created once for the
' module and shared by all three operations.
Imports System.Runtime.InteropServices

Namespace Systems

    Public Module SystemOperations

        Dim Logger As log4net.ILog = log4net.LogManager.GetLogger(GetType(SystemOperations))

#Region "系统关机"

        ''' <summary>
        ''' Laid out in order to match the native token-privileges record with a single entry: a
        ''' count, the 64-bit privilege identifier and its attribute flags.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=1)>
        Private Structure TokenPrivileges
            Public PrivilegeCount As Integer
            ''' <summary>
            ''' LookupPrivilegeValue fills this in by reference with the shutdown privilege's
            ''' identifier.
            ''' </summary>
            Public Luid As Long
            Public Attributes As Integer
        End Structure

        <DllImport("kernel32.dll", ExactSpelling:=True)>
        Private Function GetCurrentProcess() As IntPtr
        End Function

        <DllImport("advapi32.dll", CharSet:=CharSet.Auto, ExactSpelling:=True, SetLastError:=True)>
        Private Function OpenProcessToken(ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
        End Function

        <DllImport("advapi32.dll", SetLastError:=True)>
        Private Function LookupPrivilegeValue(ByVal lpSystemName As String, ByVal lpName As String, ByRef lpLuid As Long) As Boolean
        End Function

        <DllImport("advapi32.dll", CharSet:=CharSet.Auto, ExactSpelling:=True, SetLastError:=True)>
        Private Function AdjustTokenPrivileges(ByVal TokenHandle As IntPtr, ByVal DisableAllPrivileges As Boolean, ByRef NewState As TokenPrivileges, ByVal BufferLength As Integer, ByVal PreviousState As IntPtr, ByVal ReturnLength As IntPtr) As Boolean
        End Function

        <DllImport("user32.dll", CharSet:=CharSet.Auto, ExactSpelling:=True, SetLastError:=True)>
        Private Function ExitWindowsEx(ByVal uFlags As Integer, ByVal dwReason As Integer) As Boolean
        End Function

        ''' <summary>
        ''' Runs adb.exe hidden with "shell reboot -p" and blocks the caller until adb exits; its
        ''' exit status is not inspected.
        ''' </summary>
        Private Sub ADBShellPoweroff()
            Using adb As New Process()
                adb.StartInfo.FileName = "adb.exe"
                adb.StartInfo.Arguments = "shell reboot -p"
                adb.StartInfo.CreateNoWindow = True
                adb.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                adb.Start()
                adb.WaitForExit()
            End Using
        End Sub

        Private Function ShutdownComputer() As Boolean
            Dim Tp As New TokenPrivileges
            Dim Htok As IntPtr = IntPtr.Zero
            Dim Hproc As IntPtr = GetCurrentProcess()
            ' &H20 and &H8 request the rights to adjust privileges and to query the token. The
            ' results of the three token calls are ignored, so ShutdownComputer's result depends
            ' only on ExitWindowsEx.
            OpenProcessToken(Hproc, &H20 Or &H8, Htok)
            Tp.PrivilegeCount = 1
            Tp.Luid = 0
            ' &H2 marks the privilege as enabled, and a count of 1 matches the single entry the
            ' structure can hold.
            Tp.Attributes = &H2

            LookupPrivilegeValue(Nothing, "SeShutdownPrivilege", Tp.Luid)
            ' BufferLength 0 with null pointers means the previous privilege state is not
            ' returned.
            AdjustTokenPrivileges(Htok, False, Tp, 0, IntPtr.Zero, IntPtr.Zero)
            ' The token is needed only for the adjustment, so its handle is released before the
            ' shutdown request.
            If Htok <> IntPtr.Zero Then PublicUntility.Api.NativeMethods.CloseHandle(Htok)

            ' &H1 requests a shutdown, and the Boolean result is what Shutdown uses to decide on
            ' the adb fallback.
            Return ExitWindowsEx(&H1, 0)
        End Function

#End Region

#Region "windows系统相关操作"

        Declare Sub LockWorkStation Lib "user32" ()


        '进入睡眠
        Declare Function SetSuspendState Lib "PowrProf.dll" _
        (ByVal hiberate As Boolean, ByVal forceCritical As Boolean, ByVal disableWakeEvent As Boolean) As Boolean

        '锁定屏幕
        Public Sub Lock()
            Try
                LockWorkStation()
            Catch ex As Exception
                Logger.ErrorFormat("Failed to lock screen, error message:{0}", ex.Message)
            End Try
        End Sub

        '关机
        Public Sub Shutdown()
            Logger.Info("Shutting down the computer.")
            Try
                ' Only a False return triggers the fallback; an exception from the native path
                ' skips adb and is just logged.
                If ShutdownComputer() = False Then
                    '可能没有管理员权限
                    Logger.Info("No administrative permissions, try another way.")
                    ADBShellPoweroff()
                End If
            Catch ex As Exception
                Logger.ErrorFormat("Failed to shutdown the computer, error message:{0}", ex.Message)
            End Try
        End Sub

        '睡眠
        Public Sub Sleep()
            Try
                ' With hibernate False the machine sleeps rather than hibernates; the Boolean
                ' result is discarded, so only an exception is logged.
                SetSuspendState(False, True, True)
            Catch ex As Exception
                Logger.ErrorFormat("Failed to make the computer to sleep, error message:{0}", ex.Message)
            End Try
        End Sub

#End Region

    End Module

End Namespace
