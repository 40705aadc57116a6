' Draws the shadow for a FormSkinNoActiveShadow in a separate layered window that the main form
' owns. The constructor hooks the main form's LocationChanged, Resize and VisibleChanged events so
' this window follows it. Its size is the main form's size plus ShadowSize plus ExtraMargin, and
' it is moved up and left by the left and top padding. RedrawShadow paints a nine-grid shadow and
' then the main form's OnPaintShadow into a bitmap and hands it to UpdateLayeredWindow.
' RequireMargin grows ExtraMargin so the total padding reaches a requested size.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports AppCore.SkinBase

Public Class FormSkinNoActiveShadowEffect
    Inherits FormSkinLayered

#Region "字段"
    ''' <summary>
    ''' The main form being shadowed. When it is Nothing, the constructor hooks no events and does
    ''' no drawing.
    ''' </summary>
    Private ReadOnly Form As FormSkinNoActiveShadow

    ''' <summary>
    ''' Fixed at 8 on each side with no setter, so only ExtraMargin changes the padding.
    ''' </summary>
    Private _shadowSize As Padding = New Padding(8, 8, 8, 8)

    Private _extraMargin As Padding = New Padding(0, 0, 0, 0)

#End Region

#Region "属性和索引器"

    Public ReadOnly Property ExtraMargin As Padding
        Get
            Return _extraMargin
        End Get
    End Property

    Public ReadOnly Property ShadowSize As Padding
        Get
            Return _shadowSize
        End Get
    End Property

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' A fixed extended style replaces the base value instead of being combined with it.
            cp.ExStyle = &H800A8
            Return cp
        End Get
    End Property

#End Region


    Public Sub New(mainFrm As FormSkinNoActiveShadow)

        InitializeComponent()

        ShowInTaskbar = False
        Form = mainFrm
        StartPosition = FormStartPosition.Manual
        Owner = mainFrm

        If Form IsNot Nothing Then
            AddMainFormEvents()

            ' Bounds are set before drawing because RedrawShadow sizes its bitmap from Width and
            ' Height.
            RedrawShadow()
            Relocation()
        End If
    End Sub

#Region "方法"

    Private Sub AddMainFormEvents()
        If Form Is Nothing Then
            Return
        End If
        UpdateBounds()
        Relocation()
        ' TopMost is copied from the main form once, when the events are hooked.
        TopMost = Form.TopMost

        AddHandler Form.LocationChanged, Sub(sender, e) Relocation()
        ' Bounds come first so the redraw uses the new size. The position depends only on the
        ' form's Left and Top, so LocationChanged covers any move.
        AddHandler Form.Resize, Sub(sender, e)
                                    UpdateBounds()
                                    RedrawShadow()
                                End Sub
        AddHandler Form.VisibleChanged, Sub(sender, e)
                                            ' Moves into place before showing, so the shadow does
                                            ' not appear at an old position.
                                            Relocation()

                                            If Form.Visible Then
                                                ShowNoActive()
                                            Else
                                                Hide()
                                            End If
                                        End Sub
    End Sub

    ''' <summary>
    ''' The arguments are the total padding wanted on each side, and ExtraMargin is the part beyond
    ''' ShadowSize, floored at 0. For example, with shadow 8, calling this with (12, 8, 4, 20) gives
    ''' an extra margin of (4, 0, 0, 12).
    ''' </summary>
    Public Sub RequireMargin(left As Integer, top As Integer, right As Integer, bottom As Integer)
        Dim newPadding = New Padding(left - _shadowSize.Left, top - _shadowSize.Top, right - _shadowSize.Right, bottom - _shadowSize.Bottom)

        If newPadding.Left < 0 Then
            newPadding.Left = 0
        End If
        If newPadding.Top < 0 Then
            newPadding.Top = 0
        End If
        If newPadding.Right < 0 Then
            newPadding.Right = 0
        End If
        If newPadding.Bottom < 0 Then
            newPadding.Bottom = 0
        End If

        ' An unchanged margin skips the resize, redraw and move.
        If newPadding <> _extraMargin Then
            _extraMargin = newPadding
            UpdateBounds()
            RedrawShadow()
            Relocation()
        End If
    End Sub

    Public Sub ShowNoActive()
        ' Shows through Win32.ShowWindow with a fixed show command, as the main form does.
        Win32.ShowWindow(Handle, 4)
    End Sub

    Private Sub Relocation()
        If Form Is Nothing Then
            Return
        End If
        ' X subtracts both ShadowSize.Left and ExtraMargin.Left, while Y subtracts both ShadowSize.Top and
        ' ExtraMargin.Top. Example: form at (100,50), shadow 8, extra top 4 gives (92,38).
        Location = New Point(Form.Left - _shadowSize.Left - _extraMargin.Left, Form.Top - _shadowSize.Top - _extraMargin.Top)
    End Sub


    Private Sub UpdateBounds()
        ' For example, a 120x80 form with shadow 8 and no extra margin gives a 136x96 window.
        Width = Form.Width + _shadowSize.Horizontal + _extraMargin.Horizontal

        Height = Form.Height + _shadowSize.Vertical + _extraMargin.Vertical
    End Sub

    Private Sub RedrawShadow()
        If Form Is Nothing OrElse Width <= 0 OrElse Height <= 0 Then
            Return
        End If
        ' Any exception while drawing is caught and ignored, and the window is not updated.
        Try
            ' The nine-grid covers only the form plus ShadowSize, offset by ExtraMargin's left and
            ' top. For a 120x80 form that is 136x96, leaving the extra margin to whatever
            ' OnPaintShadow draws.
            Dim paintSize = New Size(Form.Width + _shadowSize.Horizontal, Form.Height + _shadowSize.Vertical)
            Using bmp As Bitmap = New Bitmap(Width, Height)
                ' If the new bitmap's format is not canonical with alpha, the method returns
                ' without drawing or updating the window.
                If Not Image.IsCanonicalPixelFormat(bmp.PixelFormat) OrElse Not Image.IsAlphaPixelFormat(bmp.PixelFormat) Then
                    Return
                End If
                Using g = Graphics.FromImage(bmp)
                    g.SmoothingMode = SmoothingMode.HighQuality
                    g.PixelOffsetMode = PixelOffsetMode.HighQuality
                    Drawing2.ShadowPainter.DrawNineGrid(g, Colors.ShadowPalette.GetShadowColor(),
                                                        New Rectangle(_extraMargin.Left, _extraMargin.Top, paintSize.Width, paintSize.Height),
                                                        New Rectangle(_shadowSize.Left, _shadowSize.Top, _shadowSize.Right, _shadowSize.Bottom),
                                                        4)
                    ' The main form draws after the nine-grid, over the whole bitmap including the
                    ' extra margin.
                    Form.OnPaintShadow(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                    UpdateLayeredWindow(bmp)
                End Using
            End Using
        Catch
        End Try
    End Sub

#End Region
End Class
