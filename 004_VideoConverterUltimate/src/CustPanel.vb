Imports PublicUntility.Extension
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
    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
    Using pen As New Pen(LineColor), path As Drawing2D.GraphicsPath = rect.CreateRoundPath(CornerRadius)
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
