' Defines four message-box severity levels, with implicit values DEBUG=0 through ERROR=3.
Namespace MessagePro
    ''' <summary>
    ''' 信息框类型
    ''' </summary>
    Public Enum InfoType
        DEBUG
        INFO
        WARNING
        ''' <summary>
        ''' Brackets escape the reserved keyword ERROR.
        ''' </summary>
        [ERROR]
    End Enum
End Namespace
