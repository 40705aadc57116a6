''' <summary>
''' A Panel whose designer part only creates an empty components container. A LineColor other than
''' Color.Empty draws a frame, rounded by CornerRadius.
''' </summary>
Public Class CustPanel
  Inherits Panel

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Public Property CornerRadius As Integer

  Public Property LineColor As Color

  Public Property DockType As PanelDockStyle

  Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    MyBase.OnPaint(e)
    If LineColor.IsEmpty OrElse Width < 2 OrElse Height < 2 Then Return
    Dim rect As New Rectangle(0, 0, Width - 1, Height - 1)
    Dim d As Integer = Math.Min(CornerRadius * 2, Math.Min(rect.Width, rect.Height))
    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
    Using pen As New Pen(LineColor), path As New Drawing2D.GraphicsPath()
      If d <= 0 Then
        path.AddRectangle(rect)
      Else
        path.AddArc(rect.X, rect.Y, d, d, 180, 90)
        path.AddArc(rect.Right - d, rect.Y, d, d, 270, 90)
        path.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90)
        path.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90)
        path.CloseFigure()
      End If
      e.Graphics.DrawPath(pen, path)
    End Using
  End Sub

End Class

''' <summary>
''' The side a CustPanel is laid out on.
''' </summary>
Public Enum PanelDockStyle
  None
  Left
End Enum
