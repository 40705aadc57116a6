' Draws a picture button that stretches one of several images over its whole client area and picks
' the image from its enabled state and mouse state. The mouse handlers set two private flags,
' hover and left-button press, and then repaint. OnPaint reads those flags together with Enabled
' to choose the image. The aliased image properties all store into the same three backing
' properties, ImageNormal, ImageHover and ImageDown.
Imports System.ComponentModel
<DefaultEvent("Click")> Partial Public Class ImageButtonTran
    Inherits UserControl
    ''' <summary>
    ''' Kept equal to the DefaultValue on ImageSize, so the designer treats 24 by 24 as the default
    ''' and does not write it out.
    ''' </summary>
    Private imageSize_ As New Size(24, 24)

    Private mouseIsOn_ As Boolean
    Private mouseIsDown_ As Boolean
    Public Property ImageDown As Image
    Public Property ImageHover As Image
    Public Property ImageNormal As Image

    ''' <summary>
    ''' Shown while the button is disabled; without it the disabled button shows ImageNormal.
    ''' </summary>
    Public Property ImageDisabled As Image

    ''' <summary>The same value as ImageNormal.</summary>
    Public Property Image As Image
        Get
            Return ImageNormal
        End Get
        Set(value As Image)
            ImageNormal = value
        End Set
    End Property

    ''' <summary>The same value as ImageNormal.</summary>
    Public Property NormalImage As Image
        Get
            Return ImageNormal
        End Get
        Set(value As Image)
            ImageNormal = value
        End Set
    End Property

    ''' <summary>The same value as ImageNormal.</summary>
    Public Property ImageEnabled As Image
        Get
            Return ImageNormal
        End Get
        Set(value As Image)
            ImageNormal = value
        End Set
    End Property

    ''' <summary>The same value as ImageHover.</summary>
    Public Property MouseMoveImage As Image
        Get
            Return ImageHover
        End Get
        Set(value As Image)
            ImageHover = value
        End Set
    End Property

    ''' <summary>The same value as ImageHover.</summary>
    Public Property OverImage As Image
        Get
            Return ImageHover
        End Get
        Set(value As Image)
            ImageHover = value
        End Set
    End Property

    ''' <summary>The same value as ImageDown.</summary>
    Public Property MouseDownImage As Image
        Get
            Return ImageDown
        End Get
        Set(value As Image)
            ImageDown = value
        End Set
    End Property

    ''' <summary>The same value as ImageDown.</summary>
    Public Property MouseClickImage As Image
        Get
            Return ImageDown
        End Get
        Set(value As Image)
            ImageDown = value
        End Set
    End Property

    ''' <summary>The same value as ImageDown.</summary>
    Public Property ImageSelected As Image
        Get
            Return ImageDown
        End Get
        Set(value As Image)
            ImageDown = value
        End Set
    End Property

    Public Property Icon As Image

    Public Property IconAlign As ContentAlignment

    Public Property DrawText As Boolean

    Public Property BreakColor As Color

    Public Property OverBackColor As Color

    Public Property OverForeColor As Color

    Public Property FillByBorderColor As Boolean

    Public Property DrawAngle As Integer

    Public Property DrawWidth As Integer

    Public Property GlowStep As Integer

    <DefaultValue(GetType(Size), "24, 24")>
    Public Property ImageSize() As Size
        Get
            Return imageSize_
        End Get
        Set
            ' Resizing the control here, and stretching in OnPaint, means a new ImageSize is also
            ' the drawn image size.
            imageSize_ = Value
            Size = Value
        End Set
    End Property

    Private Property MouseIsDown() As Boolean
        Get
            Return mouseIsDown_
        End Get
        Set
            mouseIsDown_ = Value
        End Set
    End Property

    Private Property MouseIsOn() As Boolean
        Get
            Return mouseIsOn_
        End Get
        Set
            mouseIsOn_ = Value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' With UserPaint and AllPaintingInWmPaint, OnPaint does all the drawing. Opaque skips
        ' background painting, so nothing erases the area where no image is drawn.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.Opaque Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' Repaints so the disabled image replaces the current one, or the enabled one returns.
        Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Only the left button counts as a press. Refresh repaints at once, so the pressed image
        ' shows before the base raises its events.
        If Enabled AndAlso e.Button = MouseButtons.Left Then
            MouseIsDown = True
            Me.Refresh()
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        If Enabled Then
            MouseIsOn = True
            Invalidate()
        End If
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        ' A leave while disabled leaves MouseIsOn unchanged. OnPaint ignores the flag until
        ' Enabled is true again.
        If Enabled Then
            MouseIsOn = False
            Invalidate()
        End If
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        If Enabled AndAlso e.Button = MouseButtons.Left Then
            MouseIsDown = False
            Me.Refresh()
        End If
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g = e.Graphics
        Dim img_ As Image = ImageNormal

        ' Disabled shows ImageDisabled, or else the idle image, whatever hover or press flags remain.
        If Not Me.Enabled Then
            img_ = If(ImageDisabled, ImageNormal)
        Else
            ' Order gives press priority: when hovering and pressed, and both images are set,
            ' ImageDown wins. If ImageDown is Nothing, ImageHover stays. If both are Nothing,
            ' ImageNormal is used.
            If MouseIsOn AndAlso ImageHover IsNot Nothing Then img_ = ImageHover
            If MouseIsDown AndAlso ImageDown IsNot Nothing Then img_ = ImageDown
        End If

        ' With no image chosen nothing is drawn, and because of Opaque the old pixels remain.
        If img_ IsNot Nothing Then
            ' Stretches to the full client rectangle, so aspect ratio is not kept. For example, a
            ' 16 by 16 image on a 24 by 48 control is drawn 24 by 48.
            g.DrawImage(img_, New Rectangle(0, 0, ClientSize.Width, ClientSize.Height))
        End If
    End Sub

    ''' <summary>
    ''' Nothing is accepted for any argument, and OnPaint then falls back to the next image.
    ''' ImageDisabled is left as it was. Refresh repaints at once.
    ''' </summary>
    Public Sub SetImages(imgNormal As Image, imgHover As Image, imgSelected As Image)
        ImageNormal = imgNormal
        ImageHover = imgHover
        ImageDown = imgSelected

        Refresh()
    End Sub

    Public Sub SetToolTipText(toolTipText As String)
        ' Calling this again replaces the earlier tooltip text for this control.
        ToolTip1.SetToolTip(Me, toolTipText)
    End Sub
End Class
