Namespace SkinBase.Colors
    Public NotInheritable Class ShadowPalette
        ''' <summary>
        ''' The colour of skin window shadows at their darkest: black at about a third opacity.
        ''' </summary>
        Public Shared Function GetShadowColor() As Color
            Return Color.FromArgb(80, 0, 0, 0)
        End Function
    End Class
End Namespace
