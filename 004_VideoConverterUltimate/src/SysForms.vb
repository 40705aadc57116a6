''' <summary>
''' Windows that dialogs reach without being handed them.
''' </summary>
Public Module SysForms

    ''' <summary>
    ''' A main window that lends dialogs its icons by name (btnDialogTransfer_Image). Nothing sets
    ''' it, so dialogs keep their own icon.
    ''' </summary>
    Public _sys_main_form As Object

    ''' <summary>
    ''' The open custom output size dialog; it clears this when it closes.
    ''' </summary>
    Public _sys_size_form As FormConvertSizeLimit

End Module
