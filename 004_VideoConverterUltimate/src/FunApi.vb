' Exposes the Win32 GetKeyState function from User32.dll to managed callers.
Imports System.Runtime.InteropServices
Public Class FunApi
    <DllImport("User32.dll")>
    Public Shared Function GetKeyState(ByVal vKey As ApiStruct.VirtualKeyCodes) As Int16
    End Function
End Class
