''' <summary>
''' Table layout panel that paints itself with double buffering, redraws fully on resize, and
''' accepts transparent background colors.
''' </summary>
Public Class CustTableLayoutPanel
    Inherits TableLayoutPanel

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.DoubleBuffered = True
    End Sub
End Class
