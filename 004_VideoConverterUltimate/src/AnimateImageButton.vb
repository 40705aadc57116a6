' A user control that draws a button as an image with centered text, picking the image from hover
' and left-press flags that the mouse handlers keep. Each handler changes its flag only on a real
' transition and then invalidates, so OnPaint redraws only when the look changes. The text color
' switches with the hover flag. StartAnimate and StopAnimate reset a tick counter and turn a timer
' on or off. Changing ImageSize calls the overridable UpdateWidth hook.
Imports System.ComponentModel

<DefaultEvent("Click")> _
Public Class AnimateImageButton
	Inherits UserControl

	Public Property ForeImageDown As Image
	Public Property ForeImageHover As Image
	Public Property ForeImageNormal As Image
	Public Shadows Property ImageDown As Image
	Public Shadows Property ImageHover As Image
	Public Shadows Property ImageNormal As Image

	''' <summary>
	''' The setter calls UpdateWidth only when the size actually differs, so assigning the same size
	''' again does nothing.
	''' </summary>
	Public Shadows Property ImageSize As Size
		Get
			Return imageSize_
		End Get
		Set(ByVal value As Size)
			If imageSize_ <> value Then
				imageSize_ = value
				UpdateWidth()
			End If
		End Set
	End Property

	Protected Property ImageTextSpacing As Integer
		Get
			Return imageTextSpacing_
		End Get
		Set(ByVal value As Integer)
			imageTextSpacing_ = value
		End Set
	End Property

	Private Property MouseIsDown As Boolean
		Get
			Return mouseIsDown_
		End Get
		Set(ByVal value As Boolean)
			mouseIsDown_ = value
		End Set
	End Property

	Private Property MouseIsOn As Boolean
		Get
			Return mouseIsOn_
		End Get
		Set(ByVal value As Boolean)
			mouseIsOn_ = value
		End Set
	End Property

	Public Property TextStr As String
		Get
			Return textStr_
		End Get
		Set(ByVal value As String)
			textStr_ = value
		End Set
	End Property

	Private ReadOnly textStrFormat As StringFormat
	Private tickCount As Integer
	Private imageSize_ As Size
	Private textStr_ As String
	Private mouseIsOn_ As Boolean
	Private mouseIsDown_ As Boolean
	Private imageTextSpacing_ As Integer

	Public Sub New()
		InitializeComponent()
		AllowDrop = True
		textStrFormat = New StringFormat()
		textStrFormat.Alignment = StringAlignment.Center
		textStrFormat.LineAlignment = StringAlignment.Center
		' AllPaintingInWmPaint with double buffering paints background and content in one pass,
		' and Selectable False keeps clicks from moving focus to this control.
		Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
		Me.SetStyle(ControlStyles.Selectable, False)
		Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
		Me.UpdateStyles()
	End Sub

	Private Function GetForeColor() As Color
		If MouseIsDown Then
			Return Color.FromArgb(250, 250, 250)
		Else
			Return Color.Gray
		End If
	End Function

	''' <summary>
	''' Only the width is capped. For example, ImageSize 24x24 gives a rectangle of 0,0,16,24.
	''' OnPaint reuses this rectangle for the text.
	''' </summary>
	Private Function GetImageRect() As Rectangle
		Return New Rectangle(0, 0, Math.Min(imageSize_.Width, 16), imageSize_.Height)
	End Function

	Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
		MyBase.OnMouseDown(e)
		' Presses are ignored while disabled, but OnMouseUp clears MouseIsDown regardless of
		' Enabled.
		If e.Button = Windows.Forms.MouseButtons.Left AndAlso Enabled AndAlso Not MouseIsDown Then
			MouseIsDown = True
			Invalidate()
		End If
	End Sub

	Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
		MyBase.OnMouseEnter(e)
		If Enabled AndAlso Not MouseIsOn Then
			MouseIsOn = True
			Invalidate()
		End If
	End Sub

	Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
		MyBase.OnMouseLeave(e)
		If Enabled AndAlso MouseIsOn Then
			MouseIsOn = False
			Invalidate()
		End If
	End Sub

	Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
		MyBase.OnMouseUp(e)
		If e.Button = Windows.Forms.MouseButtons.Left AndAlso MouseIsDown Then
			MouseIsDown = False
			Invalidate()
		End If
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		Dim g = e.Graphics
		g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
		Dim rect = GetImageRect()
        ' The pressed image wins over hover, and hover wins over normal. A missing image only
        ' skips the picture, and the text is still drawn.
        Dim img = If(MouseIsDown, ImageDown, If(MouseIsOn, ImageHover, ImageNormal))
        If img IsNot Nothing Then g.DrawImage(img, rect)

        ' The text box is the image box shifted right. With a spacing of 20 and a 16x24 image, the
        ' text is centered in 20,0,16,24.
        rect.Offset(ImageTextSpacing, 0)
        ' The three-argument FromArgb is red, green, blue, so hover gives 255,0,158 and otherwise
        ' 255,86,86.
        Using bshFore = New SolidBrush(Color.FromArgb(255, If(MouseIsOn, 0, 86), If(MouseIsOn, 158, 86)))
			' This draws the control's Text, not TextStr.
			g.DrawString(Text, Font, bshFore, rect, textStrFormat)
            bshFore.Dispose()
        End Using
    End Sub

	Public Sub SetImages(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgSelected As Image, ByVal foreImgNormal As Image, ByVal foreImgHover As Image, ByVal foreImgSelected As Image)
		ImageNormal = imgNormal
		ImageHover = imgHover
		ImageDown = imgSelected
		ForeImageNormal = foreImgNormal
		ForeImageHover = foreImgHover
		ForeImageDown = foreImgSelected
	End Sub

	Public Sub SetToolTipText(ByVal toolTipText As String)
		ToolTip1.SetToolTip(Me, toolTipText)
	End Sub

	Public Sub StartAnimate()
		tickCount = 0
		' The hover flag is set without Invalidate, so the hover look appears at the next repaint.
		MouseIsOn = True
		Timer1.Enabled = True
	End Sub

	Public Sub StopAnimate()
		tickCount = 0
		Timer1.Enabled = False
	End Sub

	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		tickCount = 1
	End Sub

	Public Overridable Sub UpdateWidth()
	End Sub

End Class
