''' <summary>
''' 文件名提取规则
''' </summary>
Public Enum FileNameRule
    ''' <summary>
    ''' Values count up from 0, so Simple is the default for an unset variable.
    ''' </summary>
    Simple
    Datetime
    Number
    Pattern
End Enum
