Imports System.Runtime.CompilerServices

Namespace Themes
    ''' <summary>
    ''' Font and colour helpers of the rounded buttons.
    ''' </summary>
    Public Module ButtonTheme

        Public ReadOnly Property Tahoma_Bold9 As New Font("Tahoma", 9.0F, FontStyle.Bold)

        ''' <summary>
        ''' A lighter shade, the colour itself and a darker shade, in that order.
        ''' </summary>
        Public Function GenerateTriColor(color As Color) As Color()
            Return {ControlPaint.Light(color), color, ControlPaint.Dark(color, 0.1F)}
        End Function

        ''' <summary>
        ''' Text colour that reads on the given background: dark grey on light colours, white on dark.
        ''' </summary>
        <Extension>
        Public Function GetTVForeColor(backColor As Color) As Color
            Return If(backColor.GetBrightness() > 0.6F, Color.FromArgb(64, 64, 64), Color.White)
        End Function

    End Module
End Namespace
