' Extends the WinForms flat button so it swaps its background image, foreground image and text
' colour for normal, hover, pressed and disabled states, and can draw borders on chosen sides.
' Each state has its own property, and each handler falls back to the normal value when that
' state's value is Nothing or empty. The Disabled property acts as a soft disable: the control
' stays Enabled, but clicks and mouse events are swallowed and hit-testing passes through.
' Background images can also be built from narrow "piece" images stretched to the client size
' whenever the size or font changes. Colour settings reach FlatAppearance once the handle exists,
' so HandleCreated re-applies everything set before that.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Namespace Controls.GControl
Public Class GImageButton
    Inherits Button
    ''' <summary>
    ''' Raised on every assignment to Disabled, even when the value is unchanged and even before the
    ''' handle exists.
    ''' </summary>
    Public Event DisabledChanged As EventHandler
    Private _mouseDownBackColor As Color
    Private _mouseOverBackColor As Color
    Private _normalForeColor As Color
    Private _normalImage As Image
    Private _backgroundNormalImage As Image
    Private _disabled As Boolean
    Public Property AcceptReturn As Boolean
    Public Property AcceptSpace As Boolean
    Public Property BackgroundDisableImage As Image
    Public Property BackgroundDownImage As Image
    Public Property BackgroundDownImagePiece As Image
    Public Property BackgroundHoverImage As Image
    Public Property BackgroundHoverImagePiece As Image
    Public Property BackgroundLine As Image
    ''' <summary>
    ''' Keeps its own copy so the base BackgroundImage can show a hover, pressed or disabled image
    ''' while this property still holds the normal one that the state handlers fall back to.
    ''' </summary>
    Public Overloads Property BackgroundNormalImage As Image
        Get
            Return Me._backgroundNormalImage
        End Get
        Set(ByVal value As Image)
            Me._backgroundNormalImage = value
            MyBase.BackgroundImage = value
        End Set
    End Property
    Public Property BackgroundNormalImagePiece As Image
    Public Property BorderColor As Color
    Public Property BorderSides As AnchorStyles
    Public Property CheckedBackColor As Color
    Protected Overrides ReadOnly Property DefaultCursor As Cursor
        Get
            Return Cursors.Hand
        End Get
    End Property
    ''' <summary>
    ''' Soft disable that is separate from Enabled: the click and mouse overrides and WndProc check
    ''' this flag. EnabledChanged forces it to Not Enabled, but it can also be set on its own.
    ''' </summary>
    Public Property Disabled As Boolean
        Get
            Return Me._disabled
        End Get
        Set(ByVal value As Boolean)
            ' The field is stored before the fake mouse events below, so the overrides already see
            ' the control as disabled while those events are raised.
            Me._disabled = value
            If Me.IsHandleCreated AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed Then
                ' Clears any pressed or hover look by raising MouseUp and MouseLeave through
                ' MyBase, because the overrides in this class would now block them. The MouseUp
                ' handler then chooses the disabled images.
                If value Then
                    Dim point As Point = MousePosition
                    MyBase.OnMouseUp(New MouseEventArgs(MouseButtons, 1, point.X, point.Y, 0))
                    MyBase.OnMouseLeave(New MouseEventArgs(MouseButtons, 1, point.X, point.Y, 0))
                End If
                ' Each visual is switched only when its normal value is set, and a missing
                ' disabled value falls back to the normal one. Example: NormalImage set and
                ' DisableImage Nothing keeps showing NormalImage.
                If Me.BackgroundNormalImage IsNot Nothing Then
                    MyBase.BackgroundImage = If(Not Disabled, Me.BackgroundNormalImage, If(Me.BackgroundDisableImage, Me.BackgroundNormalImage))
                End If
                If Me.NormalImage IsNot Nothing Then
                    MyBase.Image = If(Not Disabled, Me.NormalImage, If(Me.DisableImage, Me.NormalImage))
                End If
                If Not NormalForeColor.IsEmpty Then
                    ForeColor = If(Not Disabled OrElse DisableForeColor.IsEmpty, NormalForeColor, DisableForeColor)
                End If
                ' Forces an immediate repaint so the new state shows even without further mouse
                ' activity.
                Me.Refresh()
            End If
            RaiseEvent DisabledChanged(Me, EventArgs.Empty)
        End Set
    End Property
    Public Property DisableForeColor As Color
    Public Property DisableImage As Image
    Public Property DownForeColor As Color
    Public Property DownImage As Image
    Public Property HoverForeColor As Color
    Public Property HoverImage As Image
    ''' <summary>
    ''' FlatAppearance is only touched once a handle exists; before that, GImageButton_HandleCreated
    ''' copies the stored value across.
    ''' </summary>
    Public Property MouseDownBackColor As Color
        Get
            Return Me._mouseDownBackColor
        End Get
        Set(ByVal value As Color)
            Me._mouseDownBackColor = value
            If Me.IsHandleCreated Then
                Me.FlatAppearance.MouseDownBackColor = Me.MouseDownBackColor
            End If
        End Set
    End Property
    Public Property MouseEntered As Boolean
    Public Property MouseOverBackColor As Color
        Get
            Return Me._mouseOverBackColor
        End Get
        Set(ByVal value As Color)
            Me._mouseOverBackColor = value
            If Me.IsHandleCreated Then
                Me.FlatAppearance.MouseOverBackColor = Me.MouseOverBackColor
            End If
        End Set
    End Property
    ''' <summary>
    ''' An empty value turns off all state-driven text colours: every handler below checks
    ''' NormalForeColor.IsEmpty before changing ForeColor.
    ''' </summary>
    Public Property NormalForeColor As Color
        Get
            Return Me._normalForeColor
        End Get
        Set(ByVal value As Color)
            Me._normalForeColor = value
            If Not value.IsEmpty Then
                MyBase.ForeColor = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' While the control is disabled, either way, the new image is only stored, so the disabled
    ''' image stays on screen until the state changes back.
    ''' </summary>
    Public Overloads Property NormalImage As Image
        Get
            Return Me._normalImage
        End Get
        Set(ByVal value As Image)
            Me._normalImage = value
            If Enabled AndAlso Not Me.Disabled Then
                MyBase.Image = value
            End If
        End Set
    End Property
    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            Return False
        End Get
    End Property
    <DefaultValue(ContentAlignment.MiddleRight)>
    Public Overrides Property TextAlign As ContentAlignment
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property
    ''' <summary>
    ''' The colour setters run here before a handle exists, so their FlatAppearance updates are
    ''' deferred to GImageButton_HandleCreated.
    ''' </summary>
    Public Sub New()
        Me.AcceptSpace = True
        Me.AcceptReturn = True
        Me.CheckedBackColor = Color.Transparent
        Me.MouseDownBackColor = Color.Transparent
        Me.MouseOverBackColor = Color.Transparent
        MyBase.AutoSize = False
        MyBase.AutoEllipsis = True
        MyBase.Font = AppCore.Fonts.Font12
        MyBase.ResizeRedraw = True
        MyBase.DoubleBuffered = True
        ' Transparent ForeColor and BackColor below depend on this style; without it, setting
        ' BackColor to Transparent throws.
        MyBase.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        MyBase.SetStyle(ControlStyles.Opaque, False)
        MyBase.Padding = Padding.Empty
        MyBase.Margin = Padding.Empty
        Me.ForeColor = Color.Transparent
        Me.BackColor = Color.Transparent
        Me.BackgroundImageLayout = ImageLayout.Center
        MyBase.TextAlign = ContentAlignment.MiddleRight
        MyBase.TextImageRelation = TextImageRelation.ImageBeforeText
        MyBase.UseMnemonic = False
        ' Flat style with a zero-width border leaves the state images and the Paint handler's
        ' lines as the only visible chrome.
        MyBase.FlatStyle = FlatStyle.Flat
        Me.FlatAppearance.BorderSize = 0
        Me.FlatAppearance.BorderColor = Color.FromArgb(0)

        AddHandler Me.HandleCreated, AddressOf GImageButton_HandleCreated
        AddHandler Me.EnabledChanged, AddressOf GImageButton_EnabledChanged
        AddHandler Me.MouseEnter, AddressOf GImageButton_MouseEnter
        ' Two handlers share MouseEnter, and the parent cursor reset runs after the state visuals
        ' are swapped.
        AddHandler Me.MouseEnter, AddressOf ResetParentCursor
        AddHandler Me.MouseLeave, AddressOf GImageButton_MouseLeave
        AddHandler Me.MouseDown, AddressOf GImageButton_MouseDown
        AddHandler Me.MouseUp, AddressOf GImageButton_MouseUp
        AddHandler Me.SizeChanged, AddressOf GImageButton_SizeChanged
        AddHandler Me.FontChanged, AddressOf GImageButton_FontChanged
        AddHandler Me.Paint, AddressOf GImageButton_Paint
    End Sub
    ''' <summary>
    ''' These Invoke methods let other code forward mouse activity to this button. They go through
    ''' the overrides, so they do nothing while Disabled, although MouseEntered is still updated.
    ''' </summary>
    Public Sub InvokeMouseDown(ByVal mouseEventArgs As MouseEventArgs)
        Me.OnMouseDown(mouseEventArgs)
    End Sub
    Public Sub InvokeMouseEnter(ByVal eventArgs As EventArgs)
        Me.MouseEntered = True
        Me.OnMouseEnter(eventArgs)
    End Sub
    Public Sub InvokeMouseLeave(ByVal eventArgs As EventArgs)
        Me.MouseEntered = False
        Me.OnMouseLeave(eventArgs)
    End Sub
    Public Sub InvokeMouseUp(ByVal mouseEventArgs As MouseEventArgs)
        Me.OnMouseUp(mouseEventArgs)
    End Sub
    ''' <summary>
    ''' Each override below drops the event while Disabled, so neither subscribers nor the state
    ''' handlers in this class see it.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If Not Me.Disabled Then
            MyBase.OnClick(e)
        End If
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal mevent As MouseEventArgs)
        If Not Me.Disabled Then
            MyBase.OnMouseDown(mevent)
        End If
    End Sub
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        If Not Me.Disabled Then
            MyBase.OnMouseEnter(e)
        End If
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        If Not Me.Disabled Then
            MyBase.OnMouseLeave(e)
        End If
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal mevent As MouseEventArgs)
        If Not Me.Disabled Then
            MyBase.OnMouseMove(mevent)
        End If
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
        If Not Me.Disabled Then
            MyBase.OnMouseUp(mevent)
        End If
    End Sub
    ''' <summary>
    ''' Swallows Return or Space when its Accept flag is off by reporting the key as handled.
    ''' Example: AcceptReturn False and keyData Keys.Return makes the first condition False, so True
    ''' is returned and the base never sees the key. Any other key reaches the base.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If (Me.AcceptReturn OrElse keyData <> Keys.Return) AndAlso
                (Me.AcceptSpace OrElse keyData <> Keys.Space) Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
        Return True
    End Function
    Public Overrides Sub ResetCursor()
        Me.Cursor = Me.DefaultCursor
    End Sub
    ''' <summary>
    ''' The base handles the message first; for WM_NCHITTEST while Disabled, the result becomes
    ''' HTTRANSPARENT so mouse input goes to whatever lies underneath.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If Me.Disabled AndAlso m.Msg = &H84 Then m.Result = New IntPtr(-1)
    End Sub
    ''' <summary>
    ''' Runs once the native handle exists. It pushes the stored colours into FlatAppearance and
    ''' picks images from Enabled, then re-applies Disabled to itself so its setter now runs the
    ''' handle-dependent branch.
    ''' </summary>
    Private Sub GImageButton_HandleCreated(ByVal sender As Object, ByVal args As EventArgs)
        MyBase.FlatAppearance.CheckedBackColor = Me.CheckedBackColor
        MyBase.FlatAppearance.MouseDownBackColor = Me.MouseDownBackColor
        MyBase.FlatAppearance.MouseOverBackColor = Me.MouseOverBackColor
        MyBase.BackgroundImage = If(Not Me.Enabled, If(Me.BackgroundDisableImage, Me.BackgroundNormalImage), Me.BackgroundNormalImage)
        MyBase.Image = If(Not Me.Enabled, If(Me.DisableImage, Me.NormalImage), Me.NormalImage)
        If Not Me.NormalForeColor.IsEmpty Then
            MyBase.ForeColor = Me.NormalForeColor
        End If
        ' Self-assignment is deliberate: it re-runs the setter's visual update, Refresh and
        ' DisabledChanged.
        Me.Disabled = Me.Disabled
    End Sub
    ''' <summary>
    ''' Keeps Disabled in step with Enabled, so disabling through Enabled also gets the disabled
    ''' images and colours.
    ''' </summary>
    Private Sub GImageButton_EnabledChanged(ByVal sender As Object, ByVal args As EventArgs)
        Me.Disabled = Not Me.Enabled
    End Sub
    Private Sub GImageButton_MouseEnter(ByVal sender As Object, ByVal args As EventArgs)
        If Me.IsHandleCreated AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed Then
            If Me.BackgroundNormalImage IsNot Nothing Then
                ' A missing hover value falls back to the normal value for the background, the
                ' image and the text colour alike.
                MyBase.BackgroundImage = If(Me.BackgroundHoverImage, Me.BackgroundNormalImage)
            End If
            If Me.NormalImage IsNot Nothing Then
                MyBase.Image = If(Me.HoverImage, Me.NormalImage)
            End If
            If Not Me.NormalForeColor.IsEmpty Then
                MyBase.ForeColor = If(Me.HoverForeColor.IsEmpty, Me.NormalForeColor, Me.HoverForeColor)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The sender is this button, so this resets the parent's cursor on entry and leaves this
    ''' button's Hand cursor in charge inside it.
    ''' </summary>
    Private Sub ResetParentCursor(ByVal o As Object, ByVal eventArgs As EventArgs)
        If Me.IsHandleCreated AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed AndAlso
                TypeOf o Is Control AndAlso DirectCast(o, Control).Parent IsNot Nothing Then
            DirectCast(o, Control).Parent.ResetCursor()
        End If
    End Sub
    Private Sub GImageButton_MouseLeave(ByVal sender As Object, ByVal args As EventArgs)
        If Me.IsHandleCreated AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed Then
            If Me.BackgroundNormalImage IsNot Nothing Then
                ' Returns to the normal look, or to the disabled look when Disabled, because the
                ' Disabled setter raises MouseLeave through the base to reach this handler.
                MyBase.BackgroundImage = If(Not Me.Disabled, Me.BackgroundNormalImage,
                                        If(Me.BackgroundDisableImage, Me.BackgroundNormalImage))
            End If
            If Me.NormalImage IsNot Nothing Then
                MyBase.Image = If(Not Me.Disabled, Me.NormalImage,
                               If(Me.DisableImage, Me.NormalImage))
            End If
            If Not Me.NormalForeColor.IsEmpty Then
                MyBase.ForeColor = If(Me.Disabled AndAlso Not Me.DisableForeColor.IsEmpty, Me.DisableForeColor,
                                   Me.NormalForeColor)
            End If
        End If
    End Sub
    Private Sub GImageButton_MouseDown(ByVal sender As Object, ByVal args As MouseEventArgs)
        If Me.IsHandleCreated AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed Then
            If Me.BackgroundNormalImage IsNot Nothing Then
                ' Fallback order is pressed, then hover, then normal. Example: only
                ' BackgroundHoverImage set shows the hover image while the button is held.
                MyBase.BackgroundImage = If(Me.BackgroundDownImage, If(Me.BackgroundHoverImage, Me.BackgroundNormalImage))
            End If
            If Me.NormalImage IsNot Nothing Then
                MyBase.Image = If(Me.DownImage, If(Me.HoverImage, Me.NormalImage))
            End If
            If Not Me.NormalForeColor.IsEmpty Then
                MyBase.ForeColor = If(Not Me.DownForeColor.IsEmpty, Me.DownForeColor,
                                   If(Me.HoverForeColor.IsEmpty, Me.NormalForeColor, Me.HoverForeColor))
            End If
        End If
    End Sub
    Private Sub GImageButton_MouseUp(ByVal sender As Object, ByVal args As MouseEventArgs)
        If Me.IsHandleCreated AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed Then
            ' Skips the update while the owning form is being torn down; a button not on any form
            ' still updates.
            Dim form = Me.FindForm()
            If form Is Nothing OrElse (Not form.IsDisposed AndAlso Not form.Disposing) Then
                ' The pointer is checked at release time. Released inside, the button shows its
                ' hover look; released outside, it shows the normal look; the disabled look wins
                ' over both.
                Dim pt = Me.PointToClient(MousePosition)
                If Me.BackgroundNormalImage IsNot Nothing Then
                    MyBase.BackgroundImage = If(Not Me.Disabled,
                    If(Not Me.ClientRectangle.Contains(pt), Me.BackgroundNormalImage, If(Me.BackgroundHoverImage, Me.BackgroundNormalImage)), If(Me.BackgroundDisableImage, Me.BackgroundNormalImage))
                End If
                If Me.NormalImage IsNot Nothing Then
                    MyBase.Image = If(Not Me.Disabled, If(Not Me.ClientRectangle.Contains(pt), Me.NormalImage,
                                                              If(Me.HoverImage, Me.NormalImage)),
                                   If(Me.DisableImage, Me.NormalImage))
                End If
                If Not Me.NormalForeColor.IsEmpty Then
                    MyBase.ForeColor = If(Me.Disabled AndAlso Not Me.DisableForeColor.IsEmpty, Me.DisableForeColor,
                                                              If(Me.ClientRectangle.Contains(pt),
                                                              If(Me.HoverForeColor.IsEmpty, Me.NormalForeColor, Me.HoverForeColor),
                                                              Me.NormalForeColor))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds each background for which a piece image is set, sized to the client area. The
    ''' piece, minus its last column, is stretched across the full width. Example: width 100 with
    ''' BackgroundLine set gives a line column at x 0 taken from line column 1, one at x 99 taken
    ''' from line column 0, and the piece stretched over x 1 to 98.
    ''' </summary>
    Private Sub GImageButton_SizeChanged(ByVal sender As Object, ByVal args As EventArgs)
        Dim clientRectangle = Me.ClientRectangle
        If Me.BackgroundNormalImagePiece IsNot Nothing Then
            Dim oldNormal = Me.BackgroundNormalImage
            ' Tag = Me marks the bitmap as generated here, so DisposeGenerated can tell it from
            ' images the caller supplied and only ever disposes its own.
            Me.BackgroundNormalImage = New Bitmap(clientRectangle.Width, clientRectangle.Height, Me.BackgroundNormalImagePiece.PixelFormat) With {.Tag = Me}
            ' The setter has already shown the new bitmap, so the old one can be disposed without
            ' the base still drawing it.
            DisposeGenerated(oldNormal, Me.BackgroundNormalImage)
            Using g = Graphics.FromImage(Me.BackgroundNormalImage)
                Dim offset = 0
                Dim width = clientRectangle.Width
                If Me.BackgroundLine IsNot Nothing Then
                    offset += 1
                    width -= 2
                    g.DrawImage(Me.BackgroundLine, New Rectangle(0, 0, 1, clientRectangle.Height), New Rectangle(1, 0, 1, Me.BackgroundLine.Height), GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundLine, New Rectangle(clientRectangle.Right - 1, 0, 1, clientRectangle.Height), New Rectangle(0, 0, 1, Me.BackgroundLine.Height), GraphicsUnit.Pixel)
                End If
                g.DrawImage(Me.BackgroundNormalImagePiece, New Rectangle(offset, 0, width, clientRectangle.Height), New Rectangle(0, 0, Me.BackgroundNormalImagePiece.Width - 1, Me.BackgroundNormalImagePiece.Height), GraphicsUnit.Pixel)
            End Using
            ' The property setter shows the normal image; this shows the disabled one instead when
            ' Disabled.
            MyBase.BackgroundImage = If(Not Me.Disabled, Me.BackgroundNormalImage, If(Me.BackgroundDisableImage, Me.BackgroundNormalImage))
        End If

        ' The pressed and hover bitmaps are only stored here. Their handlers show them on the next
        ' mouse event, and DisposeGenerated swaps them in if one was on screen.
        If Me.BackgroundDownImagePiece IsNot Nothing Then
            Dim oldDown = Me.BackgroundDownImage
            Me.BackgroundDownImage = New Bitmap(clientRectangle.Width, clientRectangle.Height, Me.BackgroundDownImagePiece.PixelFormat) With {.Tag = Me}
            DisposeGenerated(oldDown, Me.BackgroundDownImage)
            Using g = Graphics.FromImage(Me.BackgroundDownImage)
                Dim offset = 0
                Dim width = clientRectangle.Width
                If Me.BackgroundLine IsNot Nothing Then
                    offset += 1
                    width -= 2
                    g.DrawImage(Me.BackgroundLine, New Rectangle(0, 0, 1, clientRectangle.Height), New Rectangle(1, 0, 1, Me.BackgroundLine.Height), GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundLine, New Rectangle(clientRectangle.Right - 1, 0, 1, clientRectangle.Height), New Rectangle(0, 0, 1, Me.BackgroundLine.Height), GraphicsUnit.Pixel)
                End If
                g.DrawImage(Me.BackgroundDownImagePiece, New Rectangle(offset, 0, width, clientRectangle.Height), New Rectangle(0, 0, Me.BackgroundDownImagePiece.Width - 1,
                                                                                                      Me.BackgroundDownImagePiece.Height),
                                 GraphicsUnit.Pixel)
            End Using
        End If
        If Me.BackgroundHoverImagePiece IsNot Nothing Then
            Dim oldHover = Me.BackgroundHoverImage
            Me.BackgroundHoverImage = New Bitmap(clientRectangle.Width, clientRectangle.Height, Me.BackgroundHoverImagePiece.PixelFormat) With {.Tag = Me}
            DisposeGenerated(oldHover, Me.BackgroundHoverImage)
            Using g = Graphics.FromImage(Me.BackgroundHoverImage)
                Dim offset = 0
                Dim width = clientRectangle.Width
                If Me.BackgroundLine IsNot Nothing Then
                    offset += 1
                    width -= 2
                    g.DrawImage(Me.BackgroundLine, New Rectangle(0, 0, 1, clientRectangle.Height), New Rectangle(1, 0, 1, Me.BackgroundLine.Height), GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundLine, New Rectangle(clientRectangle.Right - 1, 0, 1, clientRectangle.Height), New Rectangle(0, 0, 1, Me.BackgroundLine.Height), GraphicsUnit.Pixel)
                End If
                g.DrawImage(Me.BackgroundHoverImagePiece, New Rectangle(offset, 0, width, clientRectangle.Height), New Rectangle(0, 0, Me.BackgroundHoverImagePiece.Width - 1,
                                                                                                      Me.BackgroundHoverImagePiece.Height),
                                 GraphicsUnit.Pixel)
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Disposes a replaced image only when it was generated by this control and differs from its
    ''' replacement. If the base is currently displaying it, the base switches to the new image
    ''' first so it never paints a disposed image.
    ''' </summary>
    Private Sub DisposeGenerated(ByVal oldImage As Image, ByVal newImage As Image)
        If oldImage Is Nothing OrElse oldImage Is newImage OrElse Not Me.Equals(oldImage.Tag) Then Return
        If MyBase.BackgroundImage Is oldImage Then MyBase.BackgroundImage = newImage
        oldImage.Dispose()
    End Sub
    ''' <summary>
    ''' A font change regenerates the piece-based backgrounds by going through the same path as a
    ''' resize.
    ''' </summary>
    Private Sub GImageButton_FontChanged(ByVal sender As Object, ByVal args As EventArgs)
        Me.OnSizeChanged(EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Draws 1-pixel lines on the sides chosen in BorderSides, which are AnchorStyles flags tested
    ''' one by one. An empty BorderColor draws nothing. Coordinates end at Right - 1 and Bottom - 1
    ''' so the lines stay inside the client area.
    ''' </summary>
    Private Sub GImageButton_Paint(ByVal sender As Object, ByVal args As PaintEventArgs)
        Dim clientRectangle = Me.ClientRectangle
        Dim g = args.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        Using borderPen As New Pen(Me.BorderColor)
            If (Me.BorderSides And AnchorStyles.Left) = AnchorStyles.Left AndAlso Not Me.BorderColor.IsEmpty Then
                g.DrawLine(borderPen,
                                  New Point(0, 0),
                                  New Point(0, clientRectangle.Bottom - 1))
            End If
            If (Me.BorderSides And AnchorStyles.Right) = AnchorStyles.Right AndAlso Not Me.BorderColor.IsEmpty Then
                g.DrawLine(borderPen,
                                  New Point(clientRectangle.Right - 1, 0),
                                  New Point(clientRectangle.Right - 1, clientRectangle.Bottom - 1))
            End If
            If (Me.BorderSides And AnchorStyles.Top) = AnchorStyles.Top AndAlso Not Me.BorderColor.IsEmpty Then
                g.DrawLine(borderPen,
                                  New Point(0, 0),
                                  New Point(clientRectangle.Right - 1, 0))
            End If
            If (Me.BorderSides And AnchorStyles.Bottom) = AnchorStyles.Bottom AndAlso Not Me.BorderColor.IsEmpty Then
                g.DrawLine(borderPen,
                                  New Point(0, clientRectangle.Bottom - 1),
                                  New Point(clientRectangle.Right - 1, clientRectangle.Bottom - 1))
            End If
        End Using
    End Sub
End Class
End Namespace
