' A navigation control that paints an optional image at the left with centred text to its right.
' While the mouse is over it or it is selected, it switches to the hover back colour, text brush
' and image. Mouse enter and leave set MouseIsOn, and MouseIsOn together with IsSelected drives
' both UpdateBackColor and the choices made in OnPaint. Setting IsSelected to a new value repaints
' the item and raises IsSelectedChanged, and a click raises Clicked. The brushes, pens and string
' format are shared by all instances and built once in the shared constructor.
Partial Public Class NavigationItem
	''' <summary>
	''' Builds the shared drawing resources once for every instance, taking the colours from Images.
	''' The string format centres text both ways and neither wraps nor clips it.
	''' </summary>
	Shared Sub New()
		normalTextBrush = New System.Drawing.SolidBrush(Images.NavigationItemNormalForeColor)
		hoverTextBrush = New System.Drawing.SolidBrush(Images.NavigationItemHoverForeColor)
		normalImageMiddlePen = New Pen(Images.NavigationItemNormalForeColor)
		hoverImageMiddlePen = New Pen(Images.NavigationItemHoverForeColor)
		textStrFormat = New System.Drawing.StringFormat(System.Drawing.StringFormatFlags.NoWrap Or System.Drawing.StringFormatFlags.NoClip)
		ImageSize = New Size(32, 32)
		imageAnimateCount = 25
		textStrFormat.Alignment = System.Drawing.StringAlignment.Center
		textStrFormat.LineAlignment = System.Drawing.StringAlignment.Center
	End Sub

	Public Sub New()

		' 此调用是设计器所必需的。
		InitializeComponent()

		' 在 InitializeComponent() 调用之后添加任何初始化。
		UpdateBackColor()

	End Sub

	Private Sub DrawImage(ByVal graphics As System.Drawing.Graphics)
		' A hovered or selected item uses HoverImage and falls back to NormalImage when no hover
		' image is set.
		Dim img As Image = If(MouseIsOn OrElse IsSelected, If(HoverImage, NormalImage), NormalImage)
		If img IsNot Nothing Then graphics.DrawImage(img, GetImageRect())
	End Sub

	Private Sub DrawText(ByVal graphics As System.Drawing.Graphics)
		graphics.DrawString(Text, Font, If(MouseIsOn OrElse IsSelected, hoverTextBrush, normalTextBrush), GetTextRect(), textStrFormat)
	End Sub

	''' <summary>
	''' The image sits at the left, centred vertically; an item without one has an empty rectangle.
	''' </summary>
	Private Function GetImageRect() As Rectangle
		If NormalImage Is Nothing Then Return Rectangle.Empty
		' Uses a fixed 8-pixel left margin and centres the image vertically; for example, a Height
		' of 48 gives Y = (48 - 32) \ 2 = 8, so the rectangle is (8, 8, 32, 32).
		Return New Rectangle(8, (Height - ImageSize.Height) \ 2, ImageSize.Width, ImageSize.Height)
	End Function

	Private Function GetTextRect() As Rectangle
		Dim imageRect As Rectangle = GetImageRect()
		' The text fills everything to the right of the image, so with the 32-pixel image at X 8
		' it starts at 40. When there is no NormalImage, Right is 0 and the text spans the full
		' width.
		Return New Rectangle(imageRect.Right, 0, Width - imageRect.Right, Height)
	End Function

	Private Sub OnIsCheckedChanged()
		UpdateBackColor()
		RaiseEvent IsSelectedChanged(Me, EventArgs.Empty)
	End Sub

	Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
		MyBase.OnMouseEnter(e)
		' Setting MouseIsOn goes through UpdateBackColor, which switches to the hover colours and
		' repaints.
		MouseIsOn = True
	End Sub

	Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
		MyBase.OnMouseLeave(e)
		MouseIsOn = False
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		MyBase.OnPaint(e)
		DrawImage(e.Graphics)
		DrawText(e.Graphics)
	End Sub

	Private Sub StartAnimating()
	End Sub

	Private Sub timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
		MyBase.OnClick(e)
		' Raises Clicked after the base class has handled the click, with this item as the sender.
		RaiseEvent Clicked(Me, e)
	End Sub


#Region "Variables"
	Public Event IsSelectedChanged As EventHandler
	''' <summary>
	''' Raised when the item is clicked, with the item as sender.
	''' </summary>
	Public Event Clicked As EventHandler
	''' <summary>
	''' The page holder in which this item selects its page.
	''' </summary>
	Public Property NTabControl As NavigationTabControl
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), System.ComponentModel.Browsable(True)> Public Property CustomText() As String
		 Get
			 Return Nothing
		 End Get
		 Set(ByVal Value As String)
		 End Set
	End Property
	Private Shared ReadOnly normalTextBrush, hoverTextBrush As System.Drawing.Brush
	Private Shared ReadOnly normalImageMiddlePen, hoverImageMiddlePen As System.Drawing.Pen
	Private Shared ReadOnly textStrFormat As System.Drawing.StringFormat
	Private Shared ReadOnly ImageSize As System.Drawing.Size
	Private Shared ReadOnly imageAnimateCount As Integer
	Private animating As Boolean
	Private tickCount As Integer
	Private normalImageFlip, normalImage_, hoverImageFlip, hoverImage_ As System.Drawing.Image
	Private IsSelected_ As Boolean
	Private mouseIsOn_ As Boolean
	Private text_ As String
#End Region

#Region "Properties"
	Public Property HoverImage() As System.Drawing.Image
		 Get
			 Return hoverImage_
		 End Get
		 Set(ByVal Value As System.Drawing.Image)
			 hoverImage_ = Value
			 ' Repaints so the new image shows straight away.
			 Invalidate()
		 End Set
	End Property

	Public Property IsSelected() As Boolean
		 Get
			 Return IsSelected_
		 End Get
		 Set(ByVal Value As Boolean)
			 ' Returning early here means that assigning the same value again does not raise
			 ' IsSelectedChanged.
			 If IsSelected_ = Value Then Return
			 IsSelected_ = Value
			 OnIsCheckedChanged()
		 End Set
	End Property

	Private Property MouseIsOn() As Boolean
		 Get
			 Return mouseIsOn_
		 End Get
		 Set(ByVal Value As Boolean)
			 ' There is no equality check here, so every mouse enter or leave triggers a repaint.
			 mouseIsOn_ = Value
			 UpdateBackColor()
		 End Set
	End Property

	Public Property NormalImage() As System.Drawing.Image
		 Get
			 Return normalImage_
		 End Get
		 Set(ByVal Value As System.Drawing.Image)
			 normalImage_ = Value
			 Invalidate()
		 End Set
	End Property
#End Region

	Private Sub UpdateBackColor()
		' Invalidate repaints the whole item, because the text brush and the image also depend on
		' this same hover or selected state.
		BackColor = If(MouseIsOn OrElse IsSelected, Images.NavigationItemHoverBackColor, Images.NavigationItemNormalBackColor)
		Invalidate()
	End Sub
End Class
