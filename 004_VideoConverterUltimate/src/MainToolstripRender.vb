Imports System.Drawing.Drawing2D
Public Class MainToolstripRender
    Inherits ToolStripProfessionalRenderer
    Private Class RenderColorTable
        Inherits ProfessionalColorTable

        ''' <summary>
        ''' Begin, middle and end of the image margin gradient all return the same light blue, so
        ''' the margin is painted as one flat colour rather than a visible gradient.
        ''' </summary>
        Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
            Get
                Return Color.FromArgb(204, 218, 239)
            End Get
        End Property

        Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
            Get
                Return Color.FromArgb(204, 218, 239)
            End Get
        End Property

        Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
            Get
                Return Color.FromArgb(204, 218, 239)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuBorder() As Color
            Get
                Return Color.FromArgb(116, 168, 226)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemBorder() As Color
            Get
                Return Color.FromArgb(60, 127, 177)
            End Get
        End Property
        ''' <summary>
        ''' Pressed begin and end share one colour while the middle uses a different blue, so a
        ''' pressed item shows a band through its centre; the selected gradient below uses the begin
        ''' and end colour alone.
        ''' </summary>
        Public Overrides ReadOnly Property MenuItemPressedGradientBegin() As Color
            Get
                Return Color.FromArgb(205, 229, 247)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemPressedGradientEnd() As Color
            Get
                Return Color.FromArgb(205, 229, 247)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemPressedGradientMiddle() As Color
            Get
                Return Color.FromArgb(190, 221, 255)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelected() As Color
            Get
                Return Color.FromArgb(190, 221, 255)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemSelectedGradientBegin() As Color
            Get
                Return Color.FromArgb(205, 229, 247)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientEnd() As Color
            Get
                Return Color.FromArgb(205, 229, 247)
            End Get
        End Property

        ''' <summary>
        ''' The drop-down background returns Color.Transparent rather than an opaque colour, so this
        ''' table gives no solid fill for drop-down backgrounds.
        ''' </summary>
        Public Overrides ReadOnly Property ToolStripDropDownBackground() As Color
            Get
                Return Color.Transparent
            End Get
        End Property
    End Class 'RenderColorTable

    ''' <summary>
    ''' The border pen uses the same colour as MenuBorder and is created once per renderer, then
    ''' reused for every checked item drawn.
    ''' </summary>
    Private checkItemBorderPen As New Pen(New SolidBrush(Color.FromArgb(116, 168, 226)))
    Dim strFormat As StringFormat = New StringFormat()
    ''' <summary>
    ''' When BaseTools is not defined, the arrow colour is forced to black before the base renderer
    ''' draws it; otherwise the base colour is kept.
    ''' </summary>
    Protected Overrides Sub OnRenderArrow(ByVal e As ToolStripArrowRenderEventArgs)
#If Not BaseTools Then
        e.ArrowColor = Color.Black
#End If
        MyBase.OnRenderArrow(e)
    End Sub
    Private Sub OnRenderDefaultImage(ByVal e As ToolStripItemImageRenderEventArgs)
    End Sub
    Protected Overrides Sub OnRenderItemCheck(ByVal e As ToolStripItemImageRenderEventArgs)
        ' The base check is drawn first, so the box below is painted over it.
        MyBase.OnRenderItemCheck(e)
#If Not BaseTools Then
        ' The highlighted box is drawn only while the active form is FormMain. Otherwise only the
        ' base check is drawn.
        If TypeOf Form.ActiveForm Is FormMain Then
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            ' The outline spans one pixel past the image rectangle. For a 16x16 image at (2,2),
            ' the border covers 2 to 19 and the fill below covers 3 to 18, staying inside the
            ' border.
            e.Graphics.DrawRectangle(checkItemBorderPen, e.ImageRectangle.X, e.ImageRectangle.Y, e.ImageRectangle.Width + 1, e.ImageRectangle.Height + 1)
            ' The fill brush is created and disposed on each call, unlike the shared border pen.
            Using checkFillBrush As New SolidBrush(Color.FromArgb(192, 221, 247))
                e.Graphics.FillRectangle(checkFillBrush, e.ImageRectangle.X + 1, e.ImageRectangle.Y + 1, e.ImageRectangle.Width, e.ImageRectangle.Height)
            End Using
        End If
#End If
    End Sub
    Protected Overrides Sub OnRenderItemImage(ByVal e As ToolStripItemImageRenderEventArgs)
        ' Language items are routed to their own handler before the general image test.
        If TypeOf e.Item Is LanguageToolstripMenuItem Then
            OnRenderLangItemImage(e)
            Return
        End If

        If e.Item.Image IsNot Nothing Then
            MyBase.OnRenderItemImage(e)
        Else
            ' Items without an image go to OnRenderDefaultImage, whose body is empty, so nothing
            ' is drawn for them.
            OnRenderDefaultImage(e)
        End If

    End Sub
    Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
        MyBase.OnRenderItemText(e)
        ' The alignment is set after the base text has been drawn, so it affects only later uses
        ' of strFormat, not the text just rendered.
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Center
    End Sub
    Private Sub OnRenderLangItemImage(ByVal e As ToolStripItemImageRenderEventArgs)
        ' Applies the same image-or-default choice as the general path.
        If e.Item.Image IsNot Nothing Then
            MyBase.OnRenderItemImage(e)
        Else
            OnRenderDefaultImage(e)
        End If
    End Sub
End Class
