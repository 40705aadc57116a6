' Declares Win32 entry points for reading display capabilities: a caller gets a device context
' with GetDC, queries it through GetDeviceCaps, then returns it with ReleaseDC so the handle is
' not leaked.
Imports AppCore
Imports System.Runtime.InteropServices

Namespace Global.DisplayInterop
Module DisplayNative

    <DllImport("user32.dll", EntryPoint:="GetDC", SetLastError:=True)>
    Public Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll", EntryPoint:="GetDeviceCaps", SetLastError:=True)>
    Public Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="ReleaseDC")>
    Public Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As IntPtr
    End Function


    ''' <summary>
    ''' Without this call, Windows may scale the process on high-DPI screens, and GetDeviceCaps can
    ''' then report virtualized rather than physical values.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetProcessDPIAware", SetLastError:=True)>
    Public Function SetProcessDPIAware() As Boolean
    End Function
End Module
End Namespace
