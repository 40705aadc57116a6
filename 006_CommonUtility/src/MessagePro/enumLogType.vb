' Log severities with explicit, fixed values INFO=0, WARN=1, ERRO=2.
Namespace MessagePro
    ''' <summary>
    ''' 信息类型
    ''' </summary>
    Public Enum enumLogType
        INFO = 0
        WARN = 1
        ERRO = 2
    End Enum
End Namespace
