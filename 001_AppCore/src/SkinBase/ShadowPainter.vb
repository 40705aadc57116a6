Imports System.Drawing.Drawing2D

Namespace SkinBase.Drawing2
    Public NotInheritable Class ShadowPainter
        ''' <summary>
        ''' Paints a shadow in the border of dest: shadow holds the left, top, right and bottom
        ''' thickness as X, Y, Width and Height. The shadow is darkest next to the inner rectangle,
        ''' whose corners have the given radius, and fades out to dest's edge; the inner rectangle is
        ''' left untouched.
        ''' </summary>
        Public Shared Sub DrawNineGrid(g As Graphics, color As Color, dest As Rectangle, shadow As Rectangle, radius As Integer)
            Dim steps As Integer = Math.Max(Math.Max(shadow.X, shadow.Y), Math.Max(shadow.Width, shadow.Height))
            ' Rings from the outer edge inwards, each one step closer and more opaque.
            For i As Integer = steps To 1 Step -1
                Dim f As Double = i / steps
                Dim l As Integer = CInt(shadow.X * f), t As Integer = CInt(shadow.Y * f)
                Dim ring As New Rectangle(dest.X + shadow.X - l, dest.Y + shadow.Y - t,
                                          dest.Width - shadow.X - shadow.Width + l + CInt(shadow.Width * f),
                                          dest.Height - shadow.Y - shadow.Height + t + CInt(shadow.Height * f))
                Using pen As New Pen(Color.FromArgb(CInt(color.A * (1 - f + 1 / steps) ^ 2), color), 1.5F),
                      path As GraphicsPath = GraphicsPathHelper.CreatePath(ring, radius + i, RoundStyle.All, False)
                    g.DrawPath(pen, path)
                End Using
            Next
        End Sub
    End Class
End Namespace
