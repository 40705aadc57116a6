' Draws an image button with a small black triangle centred on it, and opens a context menu below
' the button when the mouse is released. Mouse overrides set two private flags, pressed and
' hovered, and each change calls Invalidate. OnPaint then uses those flags to pick the pressed,
' hover or normal image and to flip the arrow upward while pressed. While disabled, clicks and
' flag changes are ignored, and the next paint clears both flags and draws the arrow without an
' image.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace Controls
<DefaultEvent("Click")> _
Public Class ImageDropDownButton

#Region "public API"

#Region "properties"

    Public Property DropDownMenu() As ContextMenuStrip

    Public Property ImageDown() As Image

    Public Property ImageHover() As Image

    Public Property ImageNormal() As Image

    ''' <summary>
    ''' The DefaultValue matches the field's initial 24 by 24, so the designer does not serialize an
    ''' unchanged size.
    ''' </summary>
    <DefaultValue(GetType(Size), "24, 24")> Public Property ImageSize() As Size
        Get
            Return imageSize_
        End Get
        Set(value As Size)
            imageSize_ = value
        End Set
    End Property

#End Region

#Region "methods"

    ''' <summary>
    ''' The third argument becomes ImageDown, the image shown while a mouse button is held.
    ''' </summary>
    Public Sub SetImages(imgNormal As Image, imgHover As Image, imgSelected As Image)
        ImageNormal = imgNormal
        ImageHover = imgHover
        ImageDown = imgSelected
    End Sub

    Public Sub SetToolTipText(toolTipText As String)
        ToolTip1.SetToolTip(Me, toolTipText)
    End Sub

#End Region

#End Region

#Region "private tools"

    Private Shared ReadOnly arrowSize As New SizeF(8, 5)

    Private imageSize_ As New Size(24, 24)

    Private Property MouseIsDown() As Boolean
        Get
            Return mouseIsDown_
        End Get
        Set(value As Boolean)
            mouseIsDown_ = value
        End Set
    End Property
    Private mouseIsDown_ As Boolean

    Private Property MouseIsOn() As Boolean
        Get
            Return mouseIsOn_
        End Get
        Set(value As Boolean)
            mouseIsOn_ = value
        End Set
    End Property
    Private mouseIsOn_ As Boolean

#End Region

#Region "overriden"

    Private Sub DrawArrow(graphics As Graphics)

        ' For a 24 by 24 control, x0 = (24-8)\2 = 8 and y0 = (24-5)\2 = 9. The down arrow is then
        ' (8,9),(16,9),(12,14); the up arrow shares that base with its tip at (12,4).
        Dim x0 As Single = (Me.Width - arrowSize.Width) \ 2
        Dim y0 As Single = (Me.Height - arrowSize.Height) \ 2
        Dim downArrow As PointF() = {New PointF(x0, y0), New PointF(x0 + arrowSize.Width, y0), New PointF(x0 + arrowSize.Width / 2, y0 + arrowSize.Height)}
        Dim upArrow As PointF() = {New PointF(x0, y0), New PointF(x0 + arrowSize.Width, y0), New PointF(x0 + arrowSize.Width / 2, y0 - arrowSize.Height)}

        Using arrow As GraphicsPath = New GraphicsPath()

            If Me.MouseIsDown Then
                arrow.AddPolygon(upArrow)
            Else
                arrow.AddPolygon(downArrow)
            End If

            graphics.FillPath(Brushes.Black, arrow)
        End Using

    End Sub

    Private Sub DrawImage(graphics As Graphics)

        If Me.Enabled Then
            Dim img As Image

            ' Falls back to ImageNormal when the pressed or hover image is unset.
            If Me.MouseIsDown AndAlso Me.ImageDown IsNot Nothing Then
                img = Me.ImageDown
            ElseIf Me.MouseIsOn AndAlso Me.ImageHover IsNot Nothing Then
                img = Me.ImageHover
            Else
                img = Me.ImageNormal
            End If

            If Not img Is Nothing Then
                graphics.DrawImage(img, 0, 0, Me.Width, Me.Height)
            End If
        Else
            ' Resets both flags so that re-enabling does not show a stale pressed or hover look,
            ' because the mouse handlers ignore events while disabled.
            Me.MouseIsDown = False
            Me.MouseIsOn = False
        End If

    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        If Me.Enabled Then MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Me.Enabled Then
            Me.MouseIsDown = True
            Me.Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        If Me.Enabled Then
            Me.MouseIsOn = True
            Me.Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        If Me.Enabled Then
            Me.MouseIsOn = False
            Me.Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Me.Enabled Then
            Me.MouseIsDown = False
            Me.Invalidate()
            ' The flag is cleared first, so the arrow is repainted pointing down while the menu is
            ' open.
            If Me.DropDownMenu IsNot Nothing Then ShowDropDown()
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The image is drawn first, so the arrow always sits on top of it.
        Me.DrawImage(e.Graphics)
        Me.DrawArrow(e.Graphics)
    End Sub

    Private Sub ShowDropDown()

        Dim loc As Point = Me.PointToScreen(New Point(0, Me.Height))
        ' DirectCast throws InvalidCastException unless the assigned menu is a CustomMenuBase.
        Dim targetDropDownMenu = DirectCast(Me.DropDownMenu, CustomMenuBase)
        ' Right-aligns the menu with the button: at screen x 500 with a 24-wide button and a
        ' 150-wide menu, it opens at x 374, just below the button.
        targetDropDownMenu.Show(loc.X - targetDropDownMenu.Width + Me.Width - 0, loc.Y)
    End Sub

#End Region

End Class
End Namespace
