Namespace SkinBase
    ''' <summary>
    ''' Which corners of a skin form are rounded. All, the default, rounds every corner; Top, Bottom,
    ''' Left and Right round the two corners on that side.
    ''' </summary>
    Public Enum RoundStyle
        All
        None
        Top
        Bottom
        Left
        Right
    End Enum
End Namespace
