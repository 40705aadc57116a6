Public Class FormDisableMask

    ''' <summary>
    ''' Brush and pen are created only when SysInfoFx.Is64bit is false; otherwise they stay Nothing.
    ''' </summary>
    Shared ReadOnly bkgBrush As Brush
    Shared ReadOnly bkgPen As Pen
    Shared Sub New()
        If Not SysInfoFx.Is64bit Then
            ' Alpha 100 of 255 dims the screen behind the mask by about 39% black.
            bkgPen = New Pen(Color.FromArgb(100, 0, 0, 0))
            bkgBrush = New SolidBrush(Color.FromArgb(100, 0, 0, 0))
        End If
    End Sub
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Borderless and maximized so the mask covers the whole screen.
        Me.WindowState = Windows.Forms.FormWindowState.Maximized

    End Sub
    Private Sub DrawBackground(ByVal graphics As System.Drawing.Graphics)
        graphics.SmoothingMode = Drawing2D.SmoothingMode.None
        Dim workArea = New Rectangle(0, 0, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        ' Same check as the shared constructor, so the brush and pen are never used while Nothing.
        If Not SysInfoFx.Is64bit Then
            graphics.DrawRectangle(bkgPen, workArea)
            graphics.FillRectangle(bkgBrush, workArea)
        End If
    End Sub
    ''' <summary>
    ''' Shows the mask over owner. A sub-owner is owned by the mask, so it stays above it.
    ''' </summary>
    Public Overloads Sub Show(ByVal owner As IWin32Window, ByVal subOwner As Form)
        MyBase.Show(owner)
        If subOwner IsNot Nothing Then subOwner.Owner = Me
    End Sub

    ''' <summary>
    ''' Set when the layer cannot be drawn (Mono has no layered windows): the mask would be an opaque
    ''' box over its owner and the dialog, so it is not shown.
    ''' </summary>
    Private unlayered As Boolean

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(value AndAlso Not unlayered)
    End Sub

    ''' <summary>
    ''' On showing, the mask's layer gets its background.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Not Visible OrElse Width <= 0 OrElse Height <= 0 Then Return
        Try
            Using bmp As New Bitmap(Width, Height)
                Using g As Graphics = Graphics.FromImage(bmp)
                    DrawBackground(g)
                End Using
                UpdateLayeredWindow(bmp)
            End Using
        Catch
            unlayered = True
            Hide()
        End Try
    End Sub
End Class
