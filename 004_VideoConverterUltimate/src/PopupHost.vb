' Shows any single control as a popup by hosting it inside a ToolStripDropDown. The constructor
' wraps the control in a ToolStripControlHost, zeroes every margin and padding, and adds the host
' as the dropdown's item. DisplayLocation reaches a non-public field of the base class through
' reflection. The animation properties only store their values.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports PublicUntility.Api
Imports System.Windows.Forms.VisualStyles

Public Class PopupHost
	Inherits ToolStripDropDown

#Region "Fields"

	''' <summary>
	''' Looked up once and shared by every instance; if the base class has no such field, GetField
	''' returns Nothing and both DisplayLocation accessors throw.
	''' </summary>
	Private Shared ReadOnly InfoDisplayLocation As Reflection.FieldInfo = GetType(ToolStripDropDown).GetField("displayInfo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
	
	Private ReadOnly _host As ToolStripControlHost
	Private _content As Control
#End Region

#Region "Properties"
	<DefaultValue(100)> _
	Public Property AnimationDuration() As Integer

	''' <summary>
	''' Setting Content after construction changes only the stored reference; Host keeps the control
	''' that was passed to the constructor.
	''' </summary>
	Public Property Content() As Control
		Get
			Return Me._content
		End Get
		Set(ByVal value As Control)
			Me._content = value
		End Set
	End Property

	''' <summary>
	''' Writes straight into the base class's private field, so the change skips the base class's
	''' own positioning logic.
	''' </summary>
	Public Property DisplayLocation() As Point
		Get
			Return DirectCast(InfoDisplayLocation.GetValue(Me), Point)
		End Get
		Set(ByVal value As Point)
			InfoDisplayLocation.SetValue(Me, value)
		End Set
	End Property

	''' <summary>
	'''  Gets or sets the value whitch  specified anything related to animation
	''' </summary>
	''' <value>
	''' The value specified animation type
	''' </value>
	<DefaultValue(PopupAnimations.SystemDefault)> _
	Public Property HidingAnimation() As PopupAnimations

	Public ReadOnly Property Host() As ToolStripControlHost
		Get
			Return Me._host
		End Get
	End Property

	Protected Overrides ReadOnly Property ShowFocusCues() As Boolean
		Get
			Return True
		End Get
	End Property

	<DefaultValue(PopupAnimations.SystemDefault)> _
	Public Property ShowingAnimation() As PopupAnimations

	Private Sub New()
	End Sub

	Public Sub New(ByVal content As Control)
		Me.DoubleBuffered = True
		Me.ResizeRedraw = True

		Me.Content = content
		' Zero margins and padding on both the dropdown and the host keep the popup's edges flush
		' with the hosted control.
		Me.Margin = System.Windows.Forms.Padding.Empty
		Me.Padding = System.Windows.Forms.Padding.Empty


		' Together with TabStop, this keeps the dropdown itself from being selected or reached by
		' Tab.
		MyBase.SetStyle(ControlStyles.Selectable, False)
		Me.TabStop = False

		Me._host = New ToolStripControlHost(content)
		Me._host.AutoToolTip = False
		Me._host.Margin = System.Windows.Forms.Padding.Empty
		Me._host.Padding = System.Windows.Forms.Padding.Empty

		MyBase.Items.Add(Me._host)

		AddHandler Me.Opening, AddressOf Me.Popup_Opening
		AddHandler Me.Opened, AddressOf Me.Popup_Opened
	End Sub

	Private Sub InitializeComponent()
	End Sub

	Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)

		MyBase.OnVisibleChanged(e)
	End Sub

	Private Sub Popup_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)

	End Sub

	Private Sub Popup_Opened(ByVal sender As Object, ByVal e As EventArgs)

	End Sub


	Private Class ToolStripDropDownRenderer
		Inherits System.Windows.Forms.ToolStripProfessionalRenderer
		Public Sub New()
			MyBase.New()

		End Sub

	End Class

	''' <summary>
	''' Values are bit flags and can be combined, e.g. Slide Or LeftToRight gives 262144 + 1 =
	''' 262145.
	''' </summary>
	<Flags()> _
	Public Enum PopupAnimations As Integer
		None = 0
		LeftToRight = 1
		RightToLeft = 2
		TopToBottom = 4
		BottomToTop = 8
		Center = 16
		Slide = 262144
		Blend = 524288
		Roll = 1048576
		SystemDefault = 2097152
	End Enum

#End Region

End Class
