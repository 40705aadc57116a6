Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports PublicUntility.Extension

Namespace Controls
    ''' <summary>
    ''' State after a click that the skin asks for; NONE keeps the state the mouse leaves.
    ''' </summary>
    Public Enum ImageButtonState
        NONE
    End Enum

    ''' <summary>
    ''' Button drawn from images and colours. The Get functions return the value of the current
    ''' hover, pressed or disabled state, or Nothing/Color.Empty; derived buttons fill in their own
    ''' normal value, and drawing falls back to the Normal properties.
    ''' </summary>
    <DefaultEvent("Click")>
    Public Class ImageButton
        Inherits Control

        ''' <summary>
        ''' Tool tip for this button. OnMouseEnter sets its text each time, and Dispose releases it.
        ''' </summary>
        Private ReadOnly _toolTip As New ToolTip()
        ''' <summary>
        ''' True while the pointer is over the button. GetImage reads it to pick ImegHover, and
        ''' OnMouseLeave clears it.
        ''' </summary>
        Private _mouseOn As Boolean
        ''' <summary>
        ''' True while the left button is held down over the control. OnMouseLeave clears it too, so
        ''' a press dragged off the button stops showing ImegPress.
        ''' </summary>
        Private _mouseDown As Boolean
        Private _checked As Boolean
        ''' <summary>
        ''' Cache for ConvertToGrayScale. _grayFrom is the source image last converted, compared by
        ''' reference, and _grayImage is the grey bitmap made from it. The button owns that bitmap
        ''' and disposes it when it is replaced or in Dispose.
        ''' </summary>
        Private _grayFrom, _grayImage As Image

        Public Sub New()
            ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer lets OnPaint draw
            ' everything into one buffer without a separate erase. ResizeRedraw repaints on every
            ' size change, because the layout is centred on the client area.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            ' DefaultValue(True) only tells the designer the default, so the constructor has to
            ' set the value itself.
            DrawText = True
        End Sub

#Region "Properties"

        ''' <summary>True stretches the image over the client area; False draws it at its own size.</summary>
        <DefaultValue(False)>
        Public Property AdjustImage As Boolean

        ''' <summary>The checked button shows the pressed image.</summary>
        <DefaultValue(False)>
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                ' Only a real change repaints. Setting the same value again does nothing.
                If _checked <> value Then
                    _checked = value
                    ' GetImage reads Checked, so ImegPress appears or goes away at the next paint.
                    RefreshImages()
                End If
            End Set
        End Property

        ''' <summary>Key of the user setting the button stands for.</summary>
        Public Property ConfigKey As String

        Public Property ContainerControl As Control

        Public Property Id As String

        Public Property SkinKeyName As String

        Public Property StateAfterClicked As ImageButtonState

        Public Property FlatStyle As FlatStyle

        Public Property UseVisualStyleBackColor As Boolean

        <DefaultValue(True)>
        Public Property DrawText As Boolean

        ''' <summary>Radius of the rounded corners of background and border.</summary>
        <DefaultValue(0)>
        Public Property BorderRadius As Integer

        Public Property MirrorHorizontal As Boolean

        Public Property MirrorVertical As Boolean

        ''' <summary>Image of the normal state while enabled; when set it wins over NormalImage.</summary>
        Public Property ImageEnabled As Image

        ''' <summary>Background image of the normal state while enabled; when set it wins over NormalBackgroundImage.</summary>
        Public Property BackgroundImageEnabled As Image

        Public Property NormalBackColor As Color

        Public Property NormalBackgroundImage As Image

        Public Property NormalBorderColor As Color

        Public Property NormalForeColor As Color

        Public Property NormalImage As Image

        ''' <summary>The image of the normal state; the same value as NormalImage.</summary>
        Public Property Image As Image
            Get
                Return NormalImage
            End Get
            Set(value As Image)
                ' NormalImage has no setter logic. This setter is the one that repaints, and Imeg,
                ' Normal_Image and TransImage all route through it. Setting NormalImage directly
                ' shows the change only at the next paint.
                NormalImage = value
                RefreshImages()
            End Set
        End Property

        Public Property Imeg As Image
            Get
                Return NormalImage
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property

        Public Property Normal_Image As Image
            Get
                Return NormalImage
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property

        Public Property TransImage As Image
            Get
                Return NormalImage
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property

        Public Property ImegHover As Image

        ''' <summary>
        ''' Another name for ImegHover. Setting it does not invalidate, so a new hover image shows
        ''' at the next paint.
        ''' </summary>
        Public Property OverImage As Image
            Get
                Return ImegHover
            End Get
            Set(value As Image)
                ImegHover = value
            End Set
        End Property

        ''' <summary>Image while pressed or checked.</summary>
        Public Property ImegPress As Image

        ''' <summary>The caption of the normal state; the same value as Text.</summary>
        <Browsable(False)>
        Public Property NormalText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Overridable Property TooltipText As String

#End Region

#Region "State values"

        ''' <summary>
        ''' A derived button returns True to have DrawBackgroundDesignMode paint first in OnPaint,
        ''' and only while DesignMode is set.
        ''' </summary>
        Protected Overridable Function CanDrawBackgroundDesignMode() As Boolean
            Return False
        End Function

        Protected Overridable Sub DrawBackgroundDesignMode(g As Graphics, rect As RectangleF)
        End Sub

        ''' <summary>A plain button has no colour per state, so Color.Empty.</summary>
        Protected Overridable Function GetBackColor() As Color
            Return Color.Empty
        End Function

        Protected Overridable Function GetBackgroundImage() As Image
            ' A disabled button gives Nothing, so OnPaint falls back to NormalBackgroundImage.
            Return If(Enabled, BackgroundImageEnabled, Nothing)
        End Function

        Protected Overridable Function GetBorderColor() As Color
            Return Color.Empty
        End Function

        Protected Overridable Function GetForeColor() As Color
            ' While enabled this is Color.Empty, so OnPaint uses NormalForeColor and then
            ' ForeColor. Disabled text is drawn in SystemColors.GrayText.
            Return If(Enabled, Color.Empty, SystemColors.GrayText)
        End Function

        ''' <summary>Pressed or checked beats hover; Nothing when disabled or nothing is set for the state.</summary>
        Protected Overridable Function GetImage() As Image
            ' Order of choice: for a checked button with no ImegPress, hovered while ImegHover is
            ' set, ImegHover wins. With neither set it returns ImageEnabled, which may be Nothing;
            ' CreateStyleData then uses NormalImage.
            If Not Enabled Then Return Nothing
            If (_mouseDown OrElse Checked) AndAlso ImegPress IsNot Nothing Then Return ImegPress
            If _mouseOn AndAlso ImegHover IsNot Nothing Then Return ImegHover
            Return ImageEnabled
        End Function

        Protected Overridable Function GetText() As String
            Return Nothing
        End Function

        Protected Overridable Function GetTooltipText() As String
            Return Nothing
        End Function

        ''' <summary>Repaints after an image or state change.</summary>
        Protected Overridable Sub RefreshImages()
            ' Derived buttons may override this to rebuild their images. The base only
            ' invalidates, so OnPaint reads the state again.
            Invalidate()
        End Sub

        ''' <summary>A grey copy of image; the copy of the last image asked for is kept.</summary>
        Protected Function ConvertToGrayScale(image As Image) As Image
            ' Nothing in gives Nothing out, and the cache is left as it was.
            If image Is Nothing Then Return Nothing
            ' The same image object asked for again returns the cached copy without redrawing. The
            ' returned bitmap belongs to the button and is disposed when another image is
            ' converted, so callers must neither dispose nor keep it.
            If image IsNot _grayFrom Then
                Dim gray As New Bitmap(image.Width, image.Height)
                Using g = Graphics.FromImage(gray), attributes As New ImageAttributes()
                    ' Each of R, G and B becomes 0.3·R + 0.59·G + 0.11·B, and the alpha row keeps
                    ' transparency. The weights sum to 1, so white stays white. Pure red (255,0,0)
                    ' becomes about 77 in each channel.
                    attributes.SetColorMatrix(New ColorMatrix(New Single()() {
                        New Single() {0.3F, 0.3F, 0.3F, 0, 0},
                        New Single() {0.59F, 0.59F, 0.59F, 0, 0},
                        New Single() {0.11F, 0.11F, 0.11F, 0, 0},
                        New Single() {0, 0, 0, 1, 0},
                        New Single() {0, 0, 0, 0, 1}}))
                    ' Source and destination have the same size in pixels, so the image is
                    ' recoloured but not scaled.
                    g.DrawImage(image, New Rectangle(0, 0, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes)
                End Using
                ' The previous grey copy is released before the cache moves on to the new source.
                _grayImage?.Dispose()
                _grayFrom = image
                _grayImage = gray
            End If
            Return _grayImage
        End Function

#End Region

#Region "Layout"

        Friend Function CreateStyleData(Optional text As String = Nothing) As Utils.StyleData
            ' GetImage gives Nothing whenever the button is disabled, so a disabled button always
            ' shows NormalImage, turned grey on the next line.
            Dim img As Image = If(GetImage(), NormalImage)
            If Not Enabled Then img = ConvertToGrayScale(img)
            Return New Utils.StyleData With {
                .Text = If(text, If(GetText(), NormalText)),
                .Image = img,
                .Font = Font
            }
        End Function

        ''' <summary>
        ''' Same data as CreateStyleData with the two mirror flags copied in. OnPaint uses it only
        ''' when either flag is set and reads the flags back from the returned data.
        ''' </summary>
        Friend Function CreateMirrorData(Optional text As String = Nothing) As Utils.StyleData
            Dim data As Utils.StyleData = CreateStyleData(text)
            data.MirrorHorizontal = MirrorHorizontal
            data.MirrorVertical = MirrorVertical
            Return data
        End Function

        Friend Overridable Function GetLayoutData(Optional text As String = Nothing) As Utils.LayoutData
            ' Builds its own style data so the layout measures the same image and text that
            ' drawing uses.
            Return GetLayoutData(text, CreateStyleData(text))
        End Function

        ''' <summary>
        ''' Without text the image is centred (or stretched when AdjustImage); with text the image
        ''' sits at the left and the text takes the rest.
        ''' </summary>
        Friend Function GetLayoutData(text As String, styleData As Utils.StyleData) As Utils.LayoutData
            Dim client As RectangleF = ClientRectangle
            ' Text takes space only when DrawText is on and the chosen text is not empty.
            ' Otherwise the image is centred alone.
            Dim hasText As Boolean = DrawText AndAlso Not String.IsNullOrEmpty(styleData.Text)
            Dim imageRect As RectangleF = RectangleF.Empty
            If styleData.Image IsNot Nothing Then
                If AdjustImage Then
                    imageRect = client
                Else
                    Dim size As SizeF = styleData.Image.Size
                    ' Example: client 100×40, image 24×24, no text gives x = (100−24)/2 = 38 and y
                    ' = 8. With text and Padding.Left 5, x = 5 and the text spans 29 to 100.
                    Dim x As Single = If(hasText, Padding.Left, (client.Width - size.Width) / 2)
                    imageRect = New RectangleF(x, (client.Height - size.Height) / 2, size.Width, size.Height)
                End If
            End If
            Dim textRect As RectangleF = RectangleF.Empty
            If hasText Then
                ' A stretched image covers the whole area, so text starts at 0 and is drawn over
                ' it. With no image, the text also takes the full width.
                Dim left As Single = If(imageRect.IsEmpty OrElse AdjustImage, 0, imageRect.Right)
                textRect = RectangleF.FromLTRB(left, 0, client.Right, client.Bottom)
            End If
            Return New Utils.LayoutData With {.ImageRectangle = imageRect, .TextRectangle = textRect}
        End Function

#End Region

#Region "Drawing and mouse"

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim rect As RectangleF = ClientRectangle
            If DesignMode AndAlso CanDrawBackgroundDesignMode() Then DrawBackgroundDesignMode(g, rect)
            g.SmoothingMode = SmoothingMode.AntiAlias

            ' One pixel smaller than the control, so the right and bottom edges of the border fall
            ' inside the control.
            Dim outline As New RectangleF(0, 0, Width - 1, Height - 1)
            Dim back As Color = GetBackColor()
            ' Fallback order is GetBackColor, then NormalBackColor. An empty or fully transparent
            ' colour skips the fill, leaving the parent showing through.
            If back.IsEmpty Then back = NormalBackColor
            If Not back.IsEmpty AndAlso back.A > 0 Then
                Using brush As New SolidBrush(back), path As GraphicsPath = outline.CreateRoundPath(BorderRadius)
                    g.FillPath(brush, path)
                End Using
            End If

            ' Drawn stretched over the client rectangle, after the fill and before the image, text
            ' and border.
            Dim backImage As Image = If(GetBackgroundImage(), NormalBackgroundImage)
            If backImage IsNot Nothing Then g.DrawImage(backImage, rect)

            Dim style As Utils.StyleData = If(MirrorHorizontal OrElse MirrorVertical, CreateMirrorData(), CreateStyleData())
            Dim layout As Utils.LayoutData = GetLayoutData()
            If style.Image IsNot Nothing AndAlso Not layout.ImageRectangle.IsEmpty Then
                Dim r As RectangleF = layout.ImageRectangle
                ' DrawImage maps the image's upper-left, upper-right and lower-left corners to
                ' these three points. With MirrorHorizontal they become (Right,Top), (Left,Top),
                ' (Right,Bottom), which flips the image left to right.
                Dim points As PointF() = {
                    New PointF(If(style.MirrorHorizontal, r.Right, r.Left), If(style.MirrorVertical, r.Bottom, r.Top)),
                    New PointF(If(style.MirrorHorizontal, r.Left, r.Right), If(style.MirrorVertical, r.Bottom, r.Top)),
                    New PointF(If(style.MirrorHorizontal, r.Right, r.Left), If(style.MirrorVertical, r.Top, r.Bottom))}
                g.DrawImage(style.Image, points)
            End If

            If Not layout.TextRectangle.IsEmpty Then
                Dim fore As Color = GetForeColor()
                ' The colour falls back from GetForeColor to NormalForeColor and then to the
                ' control's ForeColor.
                If fore.IsEmpty Then fore = If(NormalForeColor.IsEmpty, ForeColor, NormalForeColor)
                ' Single-line text is centred both ways and cut with an ellipsis when too long.
                ' TextRenderer needs a whole-pixel Rectangle.
                TextRenderer.DrawText(g, style.Text, style.Font, Rectangle.Round(layout.TextRectangle), fore,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            End If

            Dim border As Color = GetBorderColor()
            If border.IsEmpty Then border = NormalBorderColor
            If Not border.IsEmpty Then
                Using pen As New Pen(border), path As GraphicsPath = outline.CreateRoundPath(BorderRadius)
                    g.DrawPath(pen, path)
                End Using
            End If

            ' The base call comes last, so Paint event handlers draw on top of the button.
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _mouseOn = True
            ' The tip is set on every enter, so a changed TooltipText or GetTooltipText result
            ' shows at the next hover.
            _toolTip.SetToolTip(Me, If(GetTooltipText(), TooltipText))
            RefreshImages()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _mouseOn = False
            _mouseDown = False
            RefreshImages()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            ' Only the left button changes the pressed look. Every button still reaches the base
            ' handler.
            If e.Button = MouseButtons.Left Then
                _mouseDown = True
                RefreshImages()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                _mouseDown = False
                RefreshImages()
            End If
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>
        ''' Enabled decides the image, the background image, the fore colour and the greying, so all
        ''' of them need a repaint.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            RefreshImages()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            ' When DrawText is on, the text decides the layout as well as what is drawn.
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                _toolTip.Dispose()
                ' Releases the cached grey bitmap, if any. The caller's source images are not
                ' disposed here.
                _grayImage?.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class
End Namespace
