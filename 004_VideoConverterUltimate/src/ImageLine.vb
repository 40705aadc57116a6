''' <summary>
''' A PictureBox showing a 16 by 16 bitmap with a horizontal line across rows 8 to 10, in three grey
''' shades by default. Setting DrawColor replaces the bitmap with a new one whose three rows use
''' that single colour and whose other pixels stay transparent.
''' </summary>
Public Class ImageLine
    Inherits PictureBox

    Private drawColor_ As Color

    Public Sub New()
        Dim bmp As New Bitmap(16, 16)
        For i As Integer = 0 To 15
            bmp.SetPixel(i, 8, Drawing.Color.FromArgb(50, 50, 50))
            bmp.SetPixel(i, 9, Drawing.Color.FromArgb(60, 60, 60))
            bmp.SetPixel(i, 10, Drawing.Color.FromArgb(30, 30, 30))
        Next
        Image = bmp
    End Sub

    ''' <summary>
    ''' Setting a colour redraws the three rows of the line in that colour.
    ''' </summary>
    Public Property DrawColor As Color
        Get
            Return drawColor_
        End Get
        Set(value As Color)
            drawColor_ = value
            Dim bmp As New Bitmap(16, 16)
            For i As Integer = 0 To 15
                For row As Integer = 8 To 10
                    bmp.SetPixel(i, row, value)
                Next
            Next
            Image = bmp
        End Set
    End Property
End Class
