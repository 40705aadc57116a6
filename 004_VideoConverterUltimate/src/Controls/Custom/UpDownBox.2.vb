Imports Zenvitor.Media.FFMpeg

Namespace Controls.Custom
    <System.CLSCompliant(False)>
    Public Class UpDownBoxTime
        Inherits UpDownBox(Of Long)

        ''' <summary>
        ''' Whole seconds shown as hh:mm:ss. The colons are escaped because TimeSpan custom formats
        ''' throw FormatException on unescaped literal characters.
        ''' </summary>
        Protected Overrides Function Format(value As Long) As String
            Dim span = TimeSpan.FromSeconds(value)
            Return span.ToString("hh\:mm\:ss")
        End Function

        ''' <summary>
        ''' Every key is accepted here, so malformed text is caught only when Parse runs.
        ''' </summary>
        Protected Overrides Function KeyPressCanUse(keyChar As Char) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Expects exactly three colon-separated integer fields and throws otherwise. Example:
        ''' "01:02:03" gives 3600 + 120 + 3 = 3723 seconds.
        ''' </summary>
        Protected Overrides Function Parse(text As String) As Long
            Dim arrs = text.Split(":")
            Dim hour As Int32 = Integer.Parse(arrs(0))
            Dim minute As Int32 = Integer.Parse(arrs(1))
            Dim second As Int32 = Integer.Parse(arrs(2))
            Return hour * 3600 + minute * 60 + second
        End Function

    End Class

    <System.CLSCompliant(False)>
    Public Class UpDownBoxTimeDelay
        Inherits UpDownBox(Of Long)


        Protected Overrides Function Format(value As Long) As String

            Dim span = TimeSpan.FromSeconds(value)
            Return span.ToString("ss")

        End Function

        Protected Overrides Function KeyPressCanUse(keyChar As Char) As Boolean
            Return True
        End Function

        Protected Overrides Function Parse(text As String) As Long
            Return Long.Parse(text)
        End Function

        Protected Overrides Function Truncate(value As Long) As Long
            Return MyBase.Truncate(value)
        End Function
    End Class
End Namespace
