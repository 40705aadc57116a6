''' <summary>
''' Values that the Win32 calls of FunApi take.
''' </summary>
Public NotInheritable Class ApiStruct

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Win32 virtual-key codes of the modifier keys.
    ''' </summary>
    Public Enum VirtualKeyCodes As Integer
        VK_SHIFT = &H10
        VK_CONTROL = &H11
        VK_MENU = &H12
    End Enum

End Class
