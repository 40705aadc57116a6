Imports System.Drawing.Drawing2D

Namespace SkinBase
    Public NotInheritable Class GraphicsPathHelper
        ''' <summary>
        ''' Builds the outline of rect with the corners that style names rounded by radius. With
        ''' correction, the right and bottom edges move in by one pixel so the outline stays inside
        ''' rect. A radius of 0 or less, or RoundStyle.None, gives a plain rectangle.
        ''' </summary>
        Public Shared Function CreatePath(rect As Rectangle, radius As Integer, style As RoundStyle, correction As Boolean) As GraphicsPath
            Dim path As New GraphicsPath()
            If correction Then
                rect.Width -= 1
                rect.Height -= 1
            End If
            If radius <= 0 OrElse style = RoundStyle.None Then
                path.AddRectangle(rect)
                Return path
            End If
            Dim d As Integer = radius * 2
            Dim top As Boolean = style = RoundStyle.All OrElse style = RoundStyle.Top
            Dim bottom As Boolean = style = RoundStyle.All OrElse style = RoundStyle.Bottom
            Dim left As Boolean = style = RoundStyle.All OrElse style = RoundStyle.Left
            Dim right As Boolean = style = RoundStyle.All OrElse style = RoundStyle.Right
            ' Clockwise from the top-left corner; a square corner is a zero-length line.
            If top OrElse left Then path.AddArc(rect.X, rect.Y, d, d, 180, 90) Else path.AddLine(rect.X, rect.Y, rect.X, rect.Y)
            If top OrElse right Then path.AddArc(rect.Right - d, rect.Y, d, d, 270, 90) Else path.AddLine(rect.Right, rect.Y, rect.Right, rect.Y)
            If bottom OrElse right Then path.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90) Else path.AddLine(rect.Right, rect.Bottom, rect.Right, rect.Bottom)
            If bottom OrElse left Then path.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90) Else path.AddLine(rect.X, rect.Bottom, rect.X, rect.Bottom)
            path.CloseFigure()
            Return path
        End Function
    End Class
End Namespace
