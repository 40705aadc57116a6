''' <summary>
''' Keys of the main window's top menu.
''' </summary>
Public NotInheritable Class XMenukey

    ''' <summary>
    ''' The check boxes of the top menu.
    ''' </summary>
    Public Enum XCheckboxAct
        btnLowPowerMode
    End Enum

End Class
