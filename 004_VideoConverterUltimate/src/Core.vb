Imports CommonUtility.keyboard

''' <summary>
''' System services of the main window.
''' </summary>
Public Module Core

    ''' <summary>
    ''' Registers key, with the chosen modifier keys, as a system-wide hotkey whose WM_HOTKEY goes to
    ''' the window hWnd; pressing it shows and activates that window. False when the system refuses the
    ''' combination.
    ''' </summary>
    Public Function RegisterGlobalHotKey(ByVal key As Integer, ByVal hWnd As IntPtr, ByVal alt As Boolean, ByVal ctrl As Boolean, ByVal shift As Boolean) As Boolean
        Dim combination As String = If(alt, "Alt+", "") & If(ctrl, "Ctrl+", "") & If(shift, "Shift+", "") & CType(key, Keys).ToString()
        Return HotkeyHelper.RegisterHotkeys(hWnd, New List(Of HotkeyInfo) From {New HotkeyInfo("Main", combination, combination, Sub() CType(Control.FromHandle(hWnd), FormMainApp).ActivateMe())})
    End Function

End Module
