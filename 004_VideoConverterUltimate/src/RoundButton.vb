' Paints a custom button in three layers: a background, a centred image and centred text. The
' background is either the state image stretched over the control or a filled path with an
' optional outline. The fill colour follows a priority chain: FillColor, then NormalBgColor, then
' a BtnType preset. Hover lightens that colour, disabled lightens it further, and the text and
' border colours are derived from it. Hover and pressed states come from MouseInRegion and
' MouseDownRegion, whose change handlers invalidate the control so the state colours and images
' get repainted. IButtonControl lets a form drive the button through PerformClick, NotifyDefault
' and DialogResult.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Imports VideoConverterUltimate.Themes
<ToolboxItem(True), DefaultEvent("RegionClick")> _
Partial Public Class RoundButton
	Implements IButtonControl
	Private Shared ReadOnly defaultMinWidth As Integer = 94

	Public Sub New()
		' The whole control repaints on every resize, because the background path and the centring
		' of the image and text all depend on ClientRectangle.
		SetStyle(ControlStyles.ResizeRedraw, True)
		InitializeComponent()
	End Sub
	''' <summary>
	''' One StringFormat is reused for every paint and is also exposed through TextFormat, so a
	''' subclass that changes it changes how the text is drawn.
	''' </summary>
	Private ReadOnly textStrFormat As New StringFormat()
	Protected Overridable Sub DrawBackground(ByVal graphics As Graphics)
		If Me.NormalImage IsNot Nothing Then
			Dim drawImage As Image = Me.Image
			' While the control is disabled, Image returns Nothing, so the fallback draws
			' NormalImage instead of leaving the background empty.
			graphics.DrawImage(If(drawImage Is Nothing, NormalImage, drawImage), Me.ClientRectangle)
		Else
			Using sp As Pen = New Pen(GetBorderColor())
				Using b As Brush = New SolidBrush(GetBackColor())
					graphics.FillPath(b, GenerateRectPath(Me.ClientRectangle))
					' A BorderSize of 0 or less leaves only the fill and draws no outline.
					If FlatAppearance.BorderSize > 0 Then graphics.DrawPath(sp, GenerateRectPath(Me.ClientRectangle))
				End Using
			End Using
		End If
	End Sub
	Protected Overridable Sub DrawImage(ByVal graphics As Graphics)
		Dim img As Image = Me.Image
		If img IsNot Nothing Then
			' The vertical position uses ImageSize, while the horizontal one uses the image's own
			' width. With integer division, a 100x40 button, a 24-pixel-wide image and an
			' ImageSize height of 20 give x=38 and y=10.
			Dim y As Integer = (Me.Height - ImageSize.Height) \ 2
			graphics.DrawImage(img, (Me.Width - img.Width) \ 2, y, img.Width, img.Height)
		End If
	End Sub
	Protected Overridable Sub DrawText(ByVal graphics As Graphics)
		' TextStr wins; without it the control's Text is drawn.
		Dim str As String = If(Me.TextStr, Me.Text)
		If str IsNot Nothing AndAlso str.Length > 0 Then
			' Alignment is reset before each draw, so any change made through TextFormat is
			' overridden here.
			textStrFormat.Alignment = StringAlignment.Center
			textStrFormat.LineAlignment = StringAlignment.Center
			Using sb As New SolidBrush(GetForeColor())
				graphics.DrawString(str, Me.Font, sb, Me.ClientRectangle, textStrFormat)
			End Using
		End If
	End Sub

	Private hPadding_ As Integer
	Private autoWidth_ As Boolean
	''' <summary>
	''' The enabled check comes first, so a disabled button uses the disabled colour even while the
	''' pointer is over it.
	''' </summary>
	Private Function GetBackColor() As Color
		If Me.Enabled Then
			If Not Me.HoverState Then
				Return GetNormalColor()
			Else
				Return GetHoverColor()
			End If
		Else
			Return GetDisableColor()
		End If
	End Function


	Private Function GetBorderColor() As Color
		' With Color.Empty, the border takes the third colour that GenerateTriColor builds from
		' the current state's fill.
		If Not Me.BorderColor.IsEmpty Then Return Me.BorderColor
		Return GenerateTriColor(GetBackColor())(2)
	End Function

	Private Function GetForeColor() As Color
		If Me.Enabled Then
			If Not Me.HoverState Then
				' The text colour is derived from the same state colour as the fill, so it changes
				' together with hover and disabled.
				Return GetNormalColor().GetTVForeColor()
			Else
				Return GetHoverColor().GetTVForeColor()
			End If
		Else
			Return GetDisableColor().GetTVForeColor()
		End If
	End Function

	Private textStr_ As String
	Private isDefault As Boolean
	Public Sub NotifyDefault(ByVal value As Boolean) Implements IButtonControl.NotifyDefault
		' A form calls this through IButtonControl when the button becomes or stops being its
		' default button.
		isDefault = value
	End Sub
	Public Sub PerformClick() Implements IButtonControl.PerformClick
		' Raises Click without any mouse input. RegionClick is raised only from OnMouseClick, so
		' it does not fire here.
		OnClick(EventArgs.Empty)
	End Sub
	Public Event RegionClick As EventHandler

	''' <summary>
	''' Fill colours of the three button types of the trial reminder.
	''' </summary>
	Public Enum BtnTypeEnum
		Grey
		Orange
		Green
	End Enum

	''' <summary>
	''' Border settings of the flat button; a BorderSize of 0 leaves the outline undrawn.
	''' </summary>
	Public Class ButtonFlatAppearance
		Public Property BorderSize As Integer = 1
	End Class

	''' <summary>
	''' This is a read-only instance: callers change its BorderSize rather than replace the object.
	''' </summary>
	Public ReadOnly Property FlatAppearance As New ButtonFlatAppearance()

	Public Property FlatStyle As FlatStyle

	Public Property UseVisualStyleBackColor As Boolean

	''' <summary>
	''' Fill colour when neither FillColor nor NormalBgColor is set.
	''' </summary>
	Public Property BtnType As BtnTypeEnum

	''' <summary>
	''' Outline colour; Color.Empty derives it from the fill.
	''' </summary>
	Public Property BorderColor As Color

	''' <summary>
	''' Fill colour of the normal state.
	''' </summary>
	Public Property FillColor As Color

	''' <summary>
	''' Fill colour of the normal state when FillColor is not set.
	''' </summary>
	Public Property NormalBgColor As Color

	''' <summary>
	''' Fill colour while the pointer is over the button; Color.Empty lightens the normal fill.
	''' </summary>
	Public Property MouseOverFillColor As Color

	Public Property MousePressFillColor As Color

	Public Property MousePressForeColor As Color

	Public Property NormalTextColor As Color

	Public Property TextColor As Color

	Public Property CircleColor As Color

	Public Property FighterColor As Color

	Public Property DoNotReposition As Boolean

	''' <summary>
	''' The same value as NormalImage.
	''' </summary>
	Public Property ImgNormal As Image
		Get
			Return Me.NormalImage
		End Get
		Set(ByVal value As Image)
			Me.NormalImage = value
		End Set
	End Property

	''' <summary>
	''' The skin image becomes the normal image, drawn over the whole button.
	''' </summary>
	Public Sub SetSkinImage(ByVal skin As Image)
		Me.NormalImage = skin
		Invalidate()
	End Sub

	Protected ReadOnly Property HoverState As Boolean
		Get
			Return Me.MouseInRegion
		End Get
	End Property

	Protected ReadOnly Property DownState As Boolean
		Get
			Return Me.MouseDownRegion
		End Get
	End Property

	''' <summary>
	''' A set FillColor wins, then NormalBgColor. With both empty and BtnType Orange, the result is
	''' (255,108,0), and Grey or any other value gives (224,224,224).
	''' </summary>
	Private Function GetNormalColor() As Color
		If Not Me.FillColor.IsEmpty Then Return Me.FillColor
		If Not Me.NormalBgColor.IsEmpty Then Return Me.NormalBgColor
		Select Case Me.BtnType
			Case BtnTypeEnum.Orange
				Return Color.FromArgb(255, 108, 0)
			Case BtnTypeEnum.Green
				Return Color.FromArgb(76, 175, 80)
			Case Else
				Return Color.FromArgb(224, 224, 224)
		End Select
	End Function

	Private Function GetHoverColor() As Color
		If Not Me.MouseOverFillColor.IsEmpty Then Return Me.MouseOverFillColor
		' Without a MouseOverFillColor, an Orange button hovers at ControlPaint.Light of
		' (255,108,0).
		Return ControlPaint.Light(GetNormalColor())
	End Function

	Private Function GetDisableColor() As Color
		Return ControlPaint.LightLight(GetNormalColor())
	End Function

	Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
		MyBase.OnMouseMove(e)
		' The base handler runs first, then the region state is updated; a change there reaches
		' OnMouseInRegionChanged.
		UpdateMouseInRegion()
	End Sub

	Protected Overrides Sub OnMouseInRegionChanged()
		Invalidate()
	End Sub

	Protected Overrides Sub OnMouseDownRegionChanged()
		Invalidate()
	End Sub
	Dim myDialogResult As DialogResult
	''' <summary>
	''' The setter calls UpdateWidth only when the value actually changes.
	''' </summary>
	<DefaultValue(True)> Public Property AutoWidth() As Boolean
		Get
			Return autoWidth_
		End Get
		Set(ByVal value As Boolean)
			If autoWidth_ <> value Then
				autoWidth_ = value
				UpdateWidth()
			End If
		End Set
	End Property
	Private _ColorStyle As ButtonColorStyle
	<DefaultValue(GetType(ButtonColorStyle), "HollowedGray")> _
	Public Property ColorStyle() As ButtonColorStyle
		Get
			Return _ColorStyle
		End Get
		Set(ByVal value As ButtonColorStyle)
			Me._ColorStyle = value
		End Set
	End Property

	Public Property DialogResult As DialogResult Implements IButtonControl.DialogResult
		Get
			Return myDialogResult
		End Get
		Set(ByVal value As DialogResult)
			myDialogResult = value
		End Set
	End Property
	Public Property HPadding As Integer
		Get
			Return hPadding_
		End Get
		Set(ByVal value As Integer)
			' As with AutoWidth, setting the same padding again does not call UpdateWidth.
			If hPadding_ <> value Then
				hPadding_ = value
				UpdateWidth()
			End If
		End Set
	End Property
	''' <summary>
	''' Unlike SetSkinImage, this only stores the three images and does not invalidate, so the
	''' change appears at the next repaint.
	''' </summary>
	Public Sub SetImages(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgDown As Image)
		Me.NormalImage = imgNormal
		Me.HoverImage = imgHover
		Me.DownImage = imgDown
	End Sub
	Public Overridable Sub UpdateWidth(Optional ByVal specMinWidth As Integer = 0)

	End Sub

	Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
		MyBase.OnMouseClick(e)
		' RegionClick fires after the base click processing, once per mouse click.
		RaiseEvent RegionClick(Me, EventArgs.Empty)
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		MyBase.OnPaint(e)
		Dim graphics As Graphics = e.Graphics
		' The quality settings are applied before any drawing so that the stretched images and the
		' path edges are smoothed.
		graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
		graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
		' The order fixes the layering: the image is drawn over the background, and the text is
		' drawn over both.
		DrawBackground(graphics)
		DrawImage(graphics)
		DrawText(graphics)
	End Sub

	''' <summary>
	''' Starts True, so setting TextStr replaces the font unless this is turned off first.
	''' </summary>
	Private _CustomFont As Boolean = True
	Public Property CustomFont As Boolean
		Get
			Return _CustomFont
		End Get
		Set(ByVal value As Boolean)
			_CustomFont = value
		End Set
	End Property

	Private _NormalImage As Image
	Public Property NormalImage() As Image
		Get
			Return _NormalImage
		End Get
		Set(ByVal value As Image)
			_NormalImage = value
		End Set
	End Property

	Private _HoverImage As Image
	Public Property HoverImage() As Image
		Get
			Return _HoverImage
		End Get
		Set(ByVal value As Image)
			_HoverImage = value
		End Set
	End Property

	Private _DownImage As Image
	Public Property DownImage() As Image
		Get
			Return _DownImage
		End Get
		Set(ByVal value As Image)
			_DownImage = value
		End Set
	End Property

	Public Enum ButtonColorStyle
		HollowedBlue
		HollowedGray
		SolidBlue
		HollowedCancel
		SolidGreen
		SolidLightBlue
		SolidOrange
		BlueViolet
		DarkViolet
	End Enum
	Dim imageSize_ As Size
	Public Property ImageSize As Size
		Get
			Return imageSize_
		End Get
		Set(ByVal value As Size)
			If imageSize_ <> value Then
				imageSize_ = value

			End If
		End Set
	End Property

	Private imageTextSpacing_ As Integer
	Protected Property ImageTextSpacing As Integer
		Get
			Return imageTextSpacing_
		End Get
		Set(ByVal value As Integer)
			If imageTextSpacing_ <> value Then
				imageTextSpacing_ = value
			End If
		End Set
	End Property

	Protected ReadOnly Property TextFormat As StringFormat
		Get
			Return textStrFormat
		End Get
	End Property


	''' <summary>
	''' Setting this writes only NormalImage. Reading it gives Nothing when disabled; otherwise the
	''' pressed image, then the hover image, then NormalImage, skipping any state image that is
	''' Nothing.
	''' </summary>
	Public Property [Image]() As Image
		Set(ByVal value As Image)
			Me.NormalImage = value
		End Set
		Get
			If Me.Enabled Then
				If Me.DownState AndAlso Me.DownImage IsNot Nothing Then
					Return Me.DownImage
				End If
				If Me.HoverState AndAlso Me.HoverImage IsNot Nothing Then
					Return Me.HoverImage
				End If
				Return NormalImage
			End If
			Return Nothing
		End Get
	End Property

	<Browsable(True), EditorBrowsable(EditorBrowsableState.Always)> Public Property TextStr As String
		Get
			Return textStr_
		End Get
		Set(ByVal value As String)
			' The text is stored first; the font is then switched only while CustomFont is True.
			' The setter itself does not invalidate.
			textStr_ = value
			If CustomFont Then
				Font = Tahoma_Bold9
			End If

		End Set
	End Property

End Class
