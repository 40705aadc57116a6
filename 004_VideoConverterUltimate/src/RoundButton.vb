Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Imports VideoConverterUltimate.Themes
<ToolboxItem(True), DefaultEvent("RegionClick")> _
Partial Public Class RoundButton
	Implements IButtonControl
	Private Shared ReadOnly defaultMinWidth As Integer = 94

	Public Sub New()
		' All drawing is sized to ClientRectangle, so a resize must repaint the whole control.
		SetStyle(ControlStyles.ResizeRedraw, True)
		InitializeComponent()
	End Sub
	Private ReadOnly textStrFormat As New StringFormat()
	Protected Overridable Sub DrawBackground(ByVal graphics As Graphics)
		If Me.NormalImage IsNot Nothing Then
			Dim drawImage As Image = Me.Image
			' When disabled, Image is Nothing, so the background falls back to NormalImage
			' rather than drawing nothing.
			graphics.DrawImage(If(drawImage Is Nothing, NormalImage, drawImage), Me.ClientRectangle)
		Else
			Using sp As Pen = New Pen(GetBorderColor())
				Using b As Brush = New SolidBrush(GetBackColor())
					graphics.FillPath(b, GenerateRectPath(Me.ClientRectangle))
					graphics.DrawPath(sp, GenerateRectPath(Me.ClientRectangle))
				End Using
			End Using
		End If
	End Sub
	Protected Overridable Sub DrawImage(ByVal graphics As Graphics)
		Dim img As Image = Me.Image
		If img IsNot Nothing Then
			' Vertical centering uses ImageSize.Height, not the image's own height, while
			' horizontal centering uses img.Width. For example, Height 30 and ImageSize.Height
			' 16 give y = 7.
			Dim y As Integer = (Me.Height - ImageSize.Height) \ 2
			graphics.DrawImage(img, (Me.Width - img.Width) \ 2, y, img.Width, img.Height)
		End If
	End Sub
	Protected Overridable Sub DrawText(ByVal graphics As Graphics)
		If Me.TextStr IsNot Nothing AndAlso Me.TextStr.Length > 0 Then
			' Alignment is reset to Center on every paint, so changes made through TextFormat
			' do not last.
			textStrFormat.Alignment = StringAlignment.Center
			textStrFormat.LineAlignment = StringAlignment.Center
			Using sb As New SolidBrush(GetForeColor())
				graphics.DrawString(Me.TextStr, Me.Font, sb, Me.ClientRectangle, textStrFormat)
			End Using
		End If
	End Sub

	Private hPadding_ As Integer
	Private autoWidth_ As Boolean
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
		Return GenerateTriColor(GetBackColor())(2)
	End Function

	''' <summary>
	''' Uses the same state choice as GetBackColor. Pressing changes only the image, never the
	''' colors.
	''' </summary>
	Private Function GetForeColor() As Color
		If Me.Enabled Then
			If Not Me.HoverState Then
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
		isDefault = value
	End Sub
	''' <summary>
	''' This goes through OnClick, not OnMouseClick, so RegionClick is not raised by
	''' PerformClick or an accept/cancel key.
	''' </summary>
	Public Sub PerformClick() Implements IButtonControl.PerformClick
		OnClick(EventArgs.Empty)
	End Sub
	Public Event RegionClick As EventHandler
	Dim myDialogResult As DialogResult
	<DefaultValue(True)> Public Property AutoWidth() As Boolean
		Get
			Return autoWidth_
		End Get
		Set(ByVal value As Boolean)
			' UpdateWidth runs only when the value actually changes.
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
			If hPadding_ <> value Then
				hPadding_ = value
				UpdateWidth()
			End If
		End Set
	End Property
	Public Sub SetImages(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgDown As Image)
		Me.NormalImage = imgNormal
		Me.HoverImage = imgHover
		Me.DownImage = imgDown
	End Sub
	Public Overridable Sub UpdateWidth(Optional ByVal specMinWidth As Integer = 0)

	End Sub

	Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
		MyBase.OnMouseClick(e)
		' RegionClick fires only for mouse clicks, after the base handlers have run.
		RaiseEvent RegionClick(Me, EventArgs.Empty)
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		MyBase.OnPaint(e)
		Dim graphics As Graphics = e.Graphics
		graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
		graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
		' Order sets the z-order: background first, then icon, then text on top.
		DrawBackground(graphics)
		DrawImage(graphics)
		DrawText(graphics)
	End Sub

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
	''' Down beats Hover, and each falls back to NormalImage when its own image is null. A
	''' disabled button returns Nothing, so callers must handle a null image.
	''' </summary>
	Protected ReadOnly Property [Image]() As Image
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
			textStr_ = value
			' While CustomFont is True, each TextStr assignment replaces any Font set earlier
			' with Tahoma_Bold9.
			If CustomFont Then
				Font = Tahoma_Bold9
			End If

		End Set
	End Property

End Class
