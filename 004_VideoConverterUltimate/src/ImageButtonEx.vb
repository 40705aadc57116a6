' A PictureBox-based button that shows one of several state images (disabled, pressed, hovered or
' normal) as its background and can act as a form's default or cancel button through
' IButtonControl. The state images live in an ImageType holder. Each image property setter writes
' to that holder and then re-picks the background. Mouse, Enabled and click overrides update the
' down and enter flags first, then call the same parameterless SetBackgroudImage. That routine
' chooses one image by priority and hands it to the overload, which assigns it and may resize the
' control. Several inherited PictureBox image properties are shadowed to hide them from the
' designer and to return Nothing or ignore writes.
Imports System.ComponentModel
''' <summary>
''' Class that implements a custom image button.
''' </summary>
''' <remarks>
''' Can be set to have different images for the
''' Normal, Up, Over, Down and Focused states.
''' </remarks>
Public Class ImageButtonEx
	Inherits PictureBox
	Implements System.Windows.Forms.IButtonControl

#Region " Declarations "

	''' <summary>
	''' Created in the constructor, so the image property getters and setters assume it is never
	''' Nothing; assigning Nothing through BackControlImage would make them throw
	''' NullReferenceException.
	''' </summary>
	Private _backControlImage As ImageType
	Private _buttonState As String
	Private _buttonBackground As ControlImage

	Private _selected As Boolean

	''' <summary>
	''' Set when the system reports a hover and cleared on leave; the Hover image is chosen only
	''' while it is True.
	''' </summary>
	Private _isMouseEnter As Boolean
	''' <summary>
	''' Set on mouse down and cleared on mouse up; the Down image requires both this and down to be
	''' True.
	''' </summary>
	Private _isMouseDown As Boolean

	Private m_DialogResult As DialogResult

	Private hover As Boolean
	''' <summary>
	''' Unlike IsMouseDown, this is also cleared when the mouse leaves and is briefly set by
	''' PerformClick.
	''' </summary>
	Private down As Boolean
	Private isDefault As Boolean
	Private up As Boolean

#End Region

	''' <summary>
	''' The holder is created before any image property can be set, because each of those setters
	''' dereferences it.
	''' </summary>
	Sub New()
		Me.BackControlImage = New ImageType()
		AddHandler Me.SelectedChanged, AddressOf Me.ImageButtonEx_SelectedChanged
	End Sub

	#Region "Properties"
	Public Property BackControlImage() As ImageType
		Get
			Return _backControlImage
		End Get
		Set
			_backControlImage = Value
		End Set
	End Property

	#Region "Overriden properties"

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows Property BackgroundImage() As Image
		Get
			Return MyBase.BackgroundImage
		End Get
		Set
			MyBase.BackgroundImage = Value
		End Set
	End Property

	''' <summary>Always returns ImageLayout.None.</summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows Property BackgroundImageLayout() As ImageLayout
		Get
			' Returning Nothing for an enum yields its zero value, ImageLayout.None, and the
			' setter discards writes.
			Return Nothing
		End Get
		Set
		End Set
	End Property

	''' <summary>Sets the style of border.</summary>
	<Description("Controls what type of border the ImageButton should have.")>
	Public Shadows Property BorderStyle() As BorderStyle
		Get
			Return MyBase.BorderStyle
		End Get
		Set
			MyBase.BorderStyle = Value
		End Set
	End Property

	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Property ButtonBackground() As ControlImage
		Get
			Return _buttonBackground
		End Get
		Set
			_buttonBackground = value
		End Set
	End Property

	Public Property ButtonState() As String
		Get
			Return _buttonState
		End Get
		Set
			_buttonState = value
		End Set
	End Property
	Property DialogResult() As DialogResult Implements IButtonControl.DialogResult
		Get
			Return m_DialogResult
		End Get
		Set(ByVal value As DialogResult)
			m_DialogResult = value
		End Set
	End Property

	''' <summary>Image to show when control is set as disabled.</summary>
	<Description("Image to show when the button is not in any other state."), Category("Appearance")>
	Public Property DisabledImage() As Image
		Get
			Return BackControlImage.DisableImage
		End Get
		Set(ByVal value As Image)
			' Re-picking right away makes the new image appear at once if the control is already
			' disabled.
			BackControlImage.DisableImage = value
			SetBackgroudImage()
		End Set
	End Property

	''' <summary>Image to show when control is pressed down.</summary>
	<Description("Image to show when the button is depressed."), Category("Appearance")>
	Public Property DownImage() As Image
		Get
			Return BackControlImage.DownImage
		End Get
		Set(ByVal value As Image)
			BackControlImage.DownImage = value

			SetBackgroudImage()
		End Set
	End Property

	''' <summary>Always returns null (Nothing in VB).</summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows Property ErrorImage() As Image
		Get
			Return Nothing
		End Get
		Set
		End Set
	End Property

	''' <summary>The font used for the button text.</summary>
	<Browsable(True), Description("The font used to display text in the control."), Category("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
	Public Overrides Property Font() As Font
		Get
			Return MyBase.Font
		End Get
		Set
			MyBase.Font = value
		End Set
	End Property

	<Browsable(True), Description("The fontColor used to display text in the control."), Category("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
	Public Overrides Property ForeColor() As Color
		Get
			Return MyBase.ForeColor
		End Get
		Set
			MyBase.ForeColor = value
		End Set
	End Property

	''' <summary>Image to show when mouse is hovering over control.</summary>
	<Description("Image to show when the button is hovered over."), Category("Appearance")>
	Public Property HoverImage() As Image
		Get
			Return BackControlImage.HoverImage
		End Get
		Set(ByVal value As Image)
			BackControlImage.HoverImage = value

			SetBackgroudImage()
		End Set
	End Property

	''' <summary>Always returns null (Nothing in VB).</summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows Property Image() As Image
		Get
			' Shadowing hides the base property only for callers typed as ImageButtonEx; code
			' holding a PictureBox reference still reaches the inherited Image.
			Return Nothing
		End Get
		Set
		End Set
	End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property ImageLocation() As String
        Get
            Return Nothing
        End Get
        Set(value As String)

        End Set
    End Property

	<Browsable(False)>
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows Property InitialImage() As Image
		Get
			Return Nothing
		End Get
		Set
		End Set
	End Property

	Private Property IsMouseDown() As Boolean
		Get
			Return Me._isMouseDown
		End Get
		Set
			Me._isMouseDown = value
		End Set
	End Property

	Private Property IsMouseEnter() As Boolean
		Get
			Return Me._isMouseEnter
		End Get
		Set
			Me._isMouseEnter = value
		End Set
	End Property

	''' <summary>Normal image of control.</summary>
	<Description("Image to show when the button is not in any other state."), Category("Appearance")>
	Public Property NormalImage() As Image
		Get
			Return BackControlImage.NormalImage
		End Get
		Set(ByVal value As Image)
			BackControlImage.NormalImage = value
			SetBackgroudImage()
		End Set
	End Property

	''' <summary>
	''' <remarks>
	''' 这个值修改后将会触发SelectedChanged事件
	''' </remarks>
	''' </summary>
	<Browsable(True), DefaultValue(False), Description("控件是否处于选中状态"), Category("状态")>
	Public Property Selected() As Boolean
		Get
			Return _selected
		End Get
		Set
			' Assigning the current value raises no event, so SelectedChanged fires only on a real
			' change.
			If _selected <> value Then
				_selected = value
				OnSelectedChanged(EventArgs.Empty)
			End If
		End Set
	End Property

	''' <summary>Sets the sizing of the image inside the control.</summary>
	<Description("Controls how the ImageButton will handle image placement and control sizing.")>
	Public Shadows Property SizeMode() As PictureBoxSizeMode
		Get
			Return MyBase.SizeMode
		End Get
		Set
			MyBase.SizeMode = value
		End Set
	End Property

	''' <summary>The text assigned to the button.</summary>
	<Category("Appearance"), Description("The text associated with the control."), Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
	Public Overrides Property Text() As String
		Get
			Return MyBase.Text
		End Get
		Set
			' MyBase.Text raises OnTextChanged for a new value, and the override below repaints.
			MyBase.Text = value
		End Set
	End Property

	''' <summary>Image to show when control is not pressed down.</summary>
	<Category("Appearance"), Description("Image to show when the button is depressed.")>
	Public Property UpImage() As Image
		Get
			Return BackControlImage.UpImage
		End Get
		Set(ByVal value As Image)
			' SetBackgroudImage never chooses UpImage, so this setter only stores it and
			' re-evaluates the current state.
			BackControlImage.UpImage = value
			SetBackgroudImage()
		End Set
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Shadows Property WaitOnLoad() As Boolean
		Get
			' Always reports False, and writes are ignored.
			Return False
		End Get
		Set
		End Set
	End Property

	#End Region
#End Region

	#Region "Methods"

#Region "Overriden methods"

	Public Sub NotifyDefault(ByVal value As Boolean) Implements IButtonControl.NotifyDefault
		' Recorded for the IButtonControl contract and followed by a repaint; the image choice
		' does not read it.
		Me.isDefault = value

		Invalidate()
	End Sub

	Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
		' The base handler runs first, so Enabled already holds its new value when the image is
		' chosen; without a DisableImage, a disabled button falls through to the other states.
		MyBase.OnEnabledChanged(e)
		SetBackgroudImage()
	End Sub

	Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
		MyBase.OnMouseDown(e)
		' Both flags are set because the Down branch tests them together.
		down = True
		IsMouseDown = True
		Me.SetBackgroudImage()
	End Sub

	''' <summary>
	''' Uses MouseHover rather than MouseEnter, so the hover image appears only after the system
	''' hover delay.
	''' </summary>
	Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
		MyBase.OnMouseHover(e)
		IsMouseEnter = True
		SetBackgroudImage()
	End Sub

	Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
		MyBase.OnMouseLeave(e)
		' Only down is cleared here. If the user presses, leaves and comes back while still
		' holding the button, IsMouseDown stays True but down is False, so the Hover image shows
		' instead of Down.
		down = False
		IsMouseEnter = False
		SetBackgroudImage()
	End Sub

	Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
		MyBase.OnMouseUp(e)
		down = False
		IsMouseDown = False
		SetBackgroudImage()
	End Sub

	''' <summary>
	''' Draws a focus rectangle when control is focused.
	''' </summary>
	''' <param name="pe">A System.Windows.Forms.PaintEventArgs that contains the event data.</param>
	Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
		MyBase.OnPaint(pe)
	End Sub

	Protected Sub OnSelectedChanged(ByVal e As EventArgs)
		RaiseEvent SelectedChanged(Me, e)
	End Sub

	''' <summary>
	''' 如果文字改变，重绘控件
	''' </summary>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
		MyBase.OnTextChanged(e)
		Invalidate()
	End Sub

	Public Sub PerformClick() Implements IButtonControl.PerformClick
		' The Down image is chosen only if IsMouseDown is also True, so a keyboard or code-driven
		' click normally shows no pressed image. Clearing down does not re-pick the image, so
		' whatever was chosen stays until the next mouse or Enabled event.
		down = True
		SetBackgroudImage()
		down = False
		OnClick(EventArgs.Empty)
	End Sub
	#End Region


	''' <summary>
	''' Priority is design mode (always Normal), then Disabled, Down, Hover, Normal. Each branch
	''' needs its image set, otherwise the next one is tried. For example, with the mouse pressed
	''' while hovering and no DownImage set, the Hover image is chosen; with neither Down nor Hover
	''' images set, it falls back to Normal.
	''' </summary>
	Private Sub SetBackgroudImage()
		If Me.DesignMode Then
			SetBackgroudImage(Me.BackControlImage.NormalImage)
			Return
		End If
		' 不可用状态
		If Me.Enabled = False AndAlso BackControlImage.DisableImage IsNot Nothing Then
			SetBackgroudImage(BackControlImage.DisableImage)
			Return
		End If
		'鼠标在控件上按下，并且正是在本身上按下的
		If down AndAlso Me.BackControlImage.DownImage IsNot Nothing AndAlso IsMouseDown = True Then
			SetBackgroudImage(BackControlImage.DownImage)
			Return
		End If
		'鼠标悬停在控件上
		If Me.BackControlImage.HoverImage IsNot Nothing AndAlso IsMouseEnter = True Then
			SetBackgroudImage(BackControlImage.HoverImage)
			Return
		End If

		' 正常状态
		SetBackgroudImage(BackControlImage.NormalImage)
	End Sub

	Private Sub SetBackgroudImage(ByVal img As Image)
		' A reference comparison skips the reassignment and the resize when the chosen image is
		' already shown.
		If img IsNot Me.BackgroundImage Then
			Me.BackgroundImage = img
			' The control is resized only in CenterImage or AutoSize mode; for a 64x32 image it
			' becomes 64x32. A Nothing image clears the background and keeps the current size.
			If img IsNot Nothing AndAlso (SizeMode = PictureBoxSizeMode.CenterImage OrElse SizeMode = PictureBoxSizeMode.AutoSize) Then
				Me.Size = img.Size
			End If
		End If
	End Sub

	#End Region

	#Region "Events"

	''' <summary>
	''' Raised only from OnSelectedChanged, which the Selected setter calls after storing the new
	''' value.
	''' </summary>
	Public Event SelectedChanged As System.EventHandler
	''' <summary>
	''' Wired up in the constructor and has an empty body, so the control adds no behaviour of its
	''' own on selection changes.
	''' </summary>
	Private Sub ImageButtonEx_SelectedChanged(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	#End Region

	''' <summary>
	''' A plain holder for the per-state images; every property starts as Nothing until one of the
	''' outer image properties assigns it.
	''' </summary>
	Public Class ImageType
		Public Property DisableImage() As Image
		Public Property DownImage() As Image
		Public Property HoverImage() As Image
		Public Property NormalImage() As Image
		Public Property UpImage() As Image
	End Class


End Class
