Namespace keyboard
    ''' <summary>
    ''' 热键响应事件
    ''' </summary>
    Public Delegate Sub HotKeyHandler()
End Namespace
