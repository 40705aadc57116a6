Imports System.Drawing.Drawing2D
Imports AppCore.SkinBase

''' <summary>
''' Layered window that draws the shadow of its owner FormSkinShadow. It is larger than the form by
''' ShadowSize on each side, follows the form's moves and sizes, and never takes focus.
''' </summary>
Public Class FormSkinShadowEffect
    Inherits FormSkinLayered

    Private ReadOnly Form As FormSkinShadow

    Private ReadOnly _shadowSize As Padding = New Padding(8, 8, 8, 8)

    ''' <summary>
    ''' Set when the shadow cannot be drawn (Mono has no layered windows, and a Region does not
    ''' shape a window there): it would be an opaque box that may lie over its owner, so it is
    ''' never shown.
    ''' </summary>
    Private unlayered As Boolean

    Protected Overrides Sub SetVisibleCore(value As Boolean)
        MyBase.SetVisibleCore(value AndAlso Not unlayered)
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_NOACTIVATE Or WS_EX_TOOLWINDOW, on top of the layered styles of the base.
            cp.ExStyle = cp.ExStyle Or &H8000080
            Return cp
        End Get
    End Property

    Public Sub New(owner As FormSkinShadow)
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Form = owner
        Me.Owner = owner

        AddHandler owner.LocationChanged, Sub(sender, e) Relocation()
        AddHandler owner.Resize, Sub(sender, e)
                                     UpdateSize()
                                     RedrawShadow()
                                 End Sub
        ' The owner shows the shadow itself; hiding the owner hides the shadow here.
        AddHandler owner.VisibleChanged, Sub(sender, e)
                                             Relocation()
                                             If Not owner.Visible Then Hide()
                                         End Sub
        UpdateSize()
        Relocation()
        RedrawShadow()
    End Sub

    Private Sub Relocation()
        Location = New Point(Form.Left - _shadowSize.Left, Form.Top - _shadowSize.Top)
    End Sub

    Private Sub UpdateSize()
        Size = New Size(Form.Width + _shadowSize.Horizontal, Form.Height + _shadowSize.Vertical)
    End Sub

    Private Sub RedrawShadow()
        If Width <= 0 OrElse Height <= 0 Then
            Return
        End If
        ' A failed render or update leaves the window without one, so the shadow stays hidden.
        Try
            Using bmp As New Bitmap(Width, Height)
                Using g = Graphics.FromImage(bmp)
                    g.SmoothingMode = SmoothingMode.HighQuality
                    ' Radius 2 matches the corners that FormSkinShadow.UpdateRegion gives the form.
                    Drawing2.ShadowPainter.DrawNineGrid(g, Colors.ShadowPalette.GetShadowColor(), New Rectangle(0, 0, Width, Height),
                                                        New Rectangle(_shadowSize.Left, _shadowSize.Top, _shadowSize.Right, _shadowSize.Bottom), 2)
                End Using
                UpdateLayeredWindow(bmp)
            End Using
        Catch
            unlayered = True
            Hide()
        End Try
    End Sub
End Class
