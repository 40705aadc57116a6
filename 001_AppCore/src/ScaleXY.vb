''' <summary>
''' Selects one of two axes, X or Y, for code that takes an axis.
''' </summary>
Public Enum ScaleXY
    X
    Y
End Enum
