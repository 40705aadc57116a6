' Wraps a borderless text box in a user control to edit one comparable, convertible value of type
' TValue, with subclasses for doubles, longs and time spans. Text flows through Parse when the box
' loses focus or Enter is pressed, then through SetValue, which applies Truncate, stores the
' result, rewrites the text with Format and raises ValueChanged. Subclasses change behaviour only
' by overriding Format, KeyPressCanUse, Parse and Truncate. The appearance properties store a
' colour or shape and repaint only when the value really changes.
#Region "Imports"

Imports System.ComponentModel
Imports System.Globalization
Imports CustTypes
Imports System.Timers
Imports PublicUntility.Helper
Imports ui = VideoConverterUltimate.UIGlobalization.Helper
Imports Zenvitor.Media.FFMpeg
#End Region

Namespace Controls.Custom
	''' <summary>
	'''     自定义上下键增加删减控件
	''' </summary>
	<CLSCompliant(False)>
	Public Class UpDownBox(Of TValue As {Structure, IComparable, IFormattable, IConvertible, IComparable(Of TValue), IEquatable(Of TValue)})
		Inherits UserControl
		Implements INotifyPropertyChanged

		Public Sub New(Optional scale As PointF = Nothing)
			' The tooltip and inner text box are built here so that they exist before
			' OnCreateControl wires them up; the text box copies the control's ForeColor as it is
			' at construction time.
			ToolTip = New System.Windows.Forms.ToolTip() _
            With {
                    .BackColor = Color.FromArgb(200, 200, 200)
                }

			TextBoxContent = New GTextBox() _
            With {
                    .BorderStyle = System.Windows.Forms.BorderStyle.None,
                    .ForeColor = ForeColor
                }
		End Sub

		#Region "多语言设置"
		#End Region

		#Region "构件部分+初始化部分"
		Private ReadOnly _scale As PointF
		Private ReadOnly _components As IContainer
		Private _tag As Long
		Private _value As TValue
		Private _step As TValue
		Private _readOnly As Boolean
		''' <summary>
		''' The stored value; it starts at the default of TValue (zero for the numeric subclasses)
		''' and changes only through SetValue or SetValueNoChanged.
		''' </summary>
		Private _editing As Boolean
		Protected ReadOnly ToolTip As System.Windows.Forms.ToolTip
		Protected ReadOnly TextBoxContent As GTextBox

		Protected Overrides Sub OnCreateControl()
			MyBase.OnCreateControl()

			' The text box's event handlers are attached here rather than in the constructor, so
			' they only run once the control has been created; docking to Fill makes the text box
			' cover the whole client area.
			BackColor = Color.Transparent

			AddHandler TextBoxContent.GotFocus, AddressOf TextBoxContent_GotFocus
			AddHandler TextBoxContent.KeyPress, AddressOf TextBoxContent_KeyPress
			AddHandler TextBoxContent.LostFocus, AddressOf TextBoxContent_LostFocus
			AddHandler TextBoxContent.MouseEnter, AddressOf TextBoxContent_MouseEnter
			AddHandler TextBoxContent.MouseLeave, AddressOf TextBoxContent_MouseLeave
			AddHandler GotFocus, AddressOf UpDownBox_GotFocus

			TextBoxContent.Dock = DockStyle.Fill
			Controls.Add(TextBoxContent)
		End Sub

		''' <summary>
		''' 清理所有正在使用的资源。
		''' </summary>
		Protected Overrides Sub Dispose(disposing As Boolean)
			If disposing AndAlso (_components IsNot Nothing) Then
				_components.Dispose()
				TextBoxContent.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub

		#End Region

		#Region "实现属性改变事件"

		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

		''' <summary>
		''' Takes a lambda such as Function() Value and raises PropertyChanged with the member's
		''' name, here "Value"; a body that is not a plain member access throws ArgumentException.
		''' </summary>
		Protected Sub OnPropertyChanged(Of T)(propertyExpression As Expressions.Expression(Of Func(Of T)))
			Dim memberExpression As System.Linq.Expressions.MemberExpression =
					TryCast(propertyExpression.Body, System.Linq.Expressions.MemberExpression)

			If memberExpression Is Nothing Then _
			Throw New ArgumentException("propertyExpression must be a member expression.", NameOf(propertyExpression))

			OnPropertyChanged(memberExpression.Member.Name)
		End Sub

		Protected Sub OnPropertyChanged(propertyName As String)
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End Sub

		#End Region

		#Region "实现数字改变事件"

		''' <summary>
		''' Raised by SetValue only when the stored value actually changes, carrying the new value.
		''' </summary>
		Public Event ValueChanged As EventHandler(Of DataEventArgs(Of TValue))

		#End Region

		#Region "边框色"

		Public Property BorderColor As Color
			Get
				Return _BorderColor
			End Get
			Set(ByVal value As Color)
				' Each appearance setter follows this pattern: assign and call Refresh only on a
				' real change, so setting the same colour again does not repaint.
				If _BorderColor <> value Then
					_BorderColor = value
					Refresh()
				End If
			End Set
		End Property

		Dim _BorderColor As Color

		#End Region

		#Region "圆角半径"

		Public Property CornerRadius As ArcRadiusF
			Get
				Return _CornerRadius
			End Get
			Set(ByVal value As ArcRadiusF)
				If Not _CornerRadius.Equals(value) Then
					_CornerRadius = value
					Refresh()
				End If
			End Set
		End Property

		Dim _CornerRadius As ArcRadiusF

		#End Region

		#Region "Size"

		''' <summary>
		''' A new box is 75 by 23 pixels unless the designer or caller sizes it.
		''' </summary>
		Protected Overrides ReadOnly Property DefaultSize As Size
			Get
				Return New Size(75, 23)
			End Get
		End Property

		#End Region

		#Region "禁用时背景色"

		Public Property DisableBackColor As Color
			Get
				Return _DisableBackColor
			End Get
			Set(ByVal value As Color)
				If _DisableBackColor <> value Then
					_DisableBackColor = value
					Refresh()
				End If
			End Set
		End Property

		Dim _DisableBackColor As Color

		#End Region

		#Region "按下时背景色"

		Public Property DownBackColor As Color
			Get
				Return _DownBackColor
			End Get
			Set(ByVal value As Color)
				If _DownBackColor <> value Then
					_DownBackColor = value
					Refresh()
				End If
			End Set
		End Property

		Dim _DownBackColor As Color

		#End Region

		#Region "悬停时背景色"

		Public Property HoverBackColor As Color
			Get
				Return _HoverBackColor
			End Get
			Set(ByVal value As Color)
				If _HoverBackColor = value Then Return
				If _HoverBackColor <> value Then
					_HoverBackColor = value
					Refresh()
				End If
			End Set
		End Property

		Dim _HoverBackColor As Color

		#End Region

		#Region "Arrow图片"

		Public Property ImageArrowDown As Image
		Public Property ImageArrowUp As Image

		#End Region

		#Region "Increment"

		Public Property Increment As TValue

		#End Region

		#Region "Designer"

		''' <summary>
		'''     The panel that holds the box.
		''' </summary>
		Public Property ContainerControl As Control

		Public Property Number As Integer

		#End Region

		#Region "Max\Min Value"

		Public Property MaxValue As TValue

		Public Property MinValue As TValue

		#End Region

		#Region "正常无任何动作时的背景颜色"

		Public Property NormalBackColor As Color
			Get
				Return _NormalBackColor
			End Get
			Set(ByVal value As Color)
				If _NormalBackColor <> value Then
					_NormalBackColor = value
					Refresh()
				End If
			End Set
		End Property

		Dim _NormalBackColor As Color

		#End Region

		#Region "按钮出现的位置"

		Public Property Orientation As Orientation
			Get
				Return _Orientation
			End Get
			Set(ByVal value As Orientation)
				If _Orientation <> value Then
					_Orientation = value
					Refresh()
				End If
			End Set
		End Property

		Dim _Orientation As Orientation

		#End Region

		#Region "只读"

		''' <summary>
		''' 获取或设置文本是否只可读模式
		''' </summary>
		''' <returns></returns>
		Public Property [ReadOnly] As Boolean
			Get
				Return _readOnly
			End Get

			Set(ByVal value As Boolean)
				' Mirrored onto the inner text box so typing is blocked; SetValue also refuses
				' changes while this is set.
				If _readOnly <> value Then
					_readOnly = value

					If TextBoxContent IsNot Nothing Then
						TextBoxContent.ReadOnly = value
					End If
				End If
			End Set
		End Property

		#End Region

		#Region "当文字改变的时候是否设置相应的数值"

		''' <summary>
		''' 获取或设置当文字改变的时候是否设置相应的数值
		''' </summary>
		''' <returns></returns>
		Public Property SetValueOnTextChanged As Boolean

		#End Region

		#Region "Set FocusCues"

		''' <summary>
		''' Returning True makes focus cues always drawn, not only after keyboard navigation.
		''' </summary>
		Protected Overrides ReadOnly Property ShowFocusCues As Boolean
			Get
				Return True
			End Get
		End Property

		#End Region

		#Region "当前显示的值"

		''' <summary>
		''' 获取或设置当前显示的数值
		''' </summary>
		''' <returns></returns>
		Public Property Value As TValue
			Get
				Return _value
			End Get
			Set(ByVal newValue As TValue)
				SetValue(newValue)
			End Set
		End Property

		#End Region

		#Region "文本框事件"

		Private Sub TextBoxContent_GotFocus(sender As Object, args As EventArgs)
		End Sub

		''' <summary>
		''' Enter takes the typed text as the value; keys that KeyPressCanUse refuses are dropped.
		''' </summary>
		Private Sub TextBoxContent_KeyPress(sender As Object, args As KeyPressEventArgs)
			' Handled = True drops the character, so whatever KeyPressCanUse refuses never reaches
			' the text. Enter is then treated like leaving the box, committing the text at once.
			args.Handled = Not KeyPressCanUse(args.KeyChar)
			If args.KeyChar = ControlChars.Cr Then TextBoxContent_LostFocus(sender, args)
		End Sub

		''' <summary>
		''' Takes the typed text as the value; text that Parse cannot read shows the value again.
		''' </summary>
		Private Sub TextBoxContent_LostFocus(sender As Object, args As EventArgs)
			' Parse errors such as FormatException, OverflowException, InvalidCastException or
			' IndexOutOfRangeException all derive from SystemException, so any unreadable text is
			' replaced by the last accepted value.
			Try
				Value = Parse(TextBoxContent.Text)
			Catch ex As SystemException
				TextBoxContent.Text = Format(_value)
			End Try
		End Sub

		Private Sub TextBoxContent_MouseEnter(sender As Object, args As EventArgs)
		End Sub

		Private Sub TextBoxContent_MouseLeave(sender As Object, args As EventArgs)
		End Sub

		Private Sub UpDownBox_GotFocus(sender As Object, args As EventArgs)
		End Sub

		#End Region

		#Region "计时器事件"

		Private Sub Timer_Elapsed(sender As Object, args As ElapsedEventArgs)
		End Sub

		''' <summary>
		''' 用递增或递减步长改变当前值
		''' </summary>
		''' <param name="positive"></param>
		Private Sub ChangeValueByStep(ByVal positive As Boolean)
		End Sub

		#End Region

		#Region "格式化内容"

		''' <summary>
		''' 将数字转为字符内容,可以在子类中重写该方法？
		''' </summary>
		''' <param name="value"></param>
		''' <returns></returns>
		Protected Overridable Function Format(value As TValue) As String
			' The default display uses the current culture, so a decimal separator shows as the
			' user's locale writes it.
			Return value.ToString(CultureInfo.CurrentCulture)
		End Function

		#End Region

		#Region "限制键请入值"

		''' <summary>
		''' 限制键请入的值(不是合法的字符直接删掉)
		''' </summary>
		''' <param name="keyChar"></param>
		''' <returns></returns>
		Protected Overridable Function KeyPressCanUse(keyChar As Char) As Boolean
			' The base accepts every key; invalid text is caught later when Parse fails.
			Return True
		End Function

		#End Region

		#Region "解析值"

		''' <summary>
		''' 将用户类型转为实际类型
		''' </summary>
		''' <param name="text"></param>
		''' <returns></returns>
		Protected Overridable Function Parse(text As String) As TValue
			' Converts through Convert.ChangeType with the current culture, so it works for any
			' TValue that IConvertible supports without a subclass override.
			Return DirectCast(Convert.ChangeType(text, GetType(TValue), CultureInfo.CurrentCulture), TValue)
		End Function

		#End Region

		#Region "设置值"

		''' <summary>
		''' 设置新值,验证最大值/最小值/步距(可以在子类中重写该方法？)
		''' </summary>
		''' <param name="val"></param>
		Protected Overridable Sub SetValue(val As TValue)
			' An unchanged or read-only value still rewrites the text, which undoes whatever the
			' user typed.
			If [ReadOnly] OrElse _value.Equals(val) Then
				TextBoxContent.Text = Format(_value)
				Return
			End If

			Dim oldValue As TValue = _value
			' Example with UpDownBoxDouble and DecimalPlaces 2: old value 1.5, typed "1.234",
			' Truncate gives 1.23, which differs, so _value becomes 1.23, the text shows "1.23"
			' and ValueChanged fires. ValueChanged is the only event raised here.
			Dim newValue As TValue = Truncate(val)

			If oldValue.CompareTo(newValue) <> 0 Then
				_value = newValue
				TextBoxContent.Text = Format(_value)
				RaiseEvent ValueChanged(Me, New DataEventArgs(Of TValue)(_value))
			End If
		End Sub

		''' <summary>
		''' 不改变 ValueChanged,PropertyChanged事件的值
		''' </summary>
		''' <param name="value"></param>
		Public Sub SetValueNoChanged(value As TValue)
			' Truncate is skipped and neither event is raised; the text box shows the value.
			_value = value
			TextBoxContent.Text = Format(value)
		End Sub

		''' <summary>
		''' 将输入的值转换为字段中的值
		''' </summary>
		''' <param name="value"></param>
		''' <returns></returns>
		Protected Overridable Function Truncate(value As TValue) As TValue
			Return value
		End Function

		#End Region
	End Class

	<CLSCompliant(False)>
	Public Class UpDownBoxDouble
		Inherits UpDownBox(Of Double)

		Dim _DecimalPlaces As Integer

		Public Property DecimalPlaces As Integer
			Get
				Return _DecimalPlaces
			End Get
			Set(value As Integer)
				_DecimalPlaces = value
			End Set
		End Property

		Protected Overrides Function Format(value As Double) As String
			' The format string is built from the place count, for example "f2", which shows
			' 3.14159 as "3.14", using the current culture.
			Return value.ToString("f" + DecimalPlaces.ToString())
		End Function

		Protected Overrides Function KeyPressCanUse(ByVal keyChar As Char) As Boolean
			' Accepts digits, the separator text returned by ui.GetUIString only while the box
			' does not already contain it, Backspace, and Enter so that the key handler can
			' commit.
			Return Char.IsNumber(keyChar) OrElse (keyChar = ui.GetUIString("GetString#(%04f#9P") AndAlso
				   Not TextBoxContent.Text.Contains(ui.GetUIString("GetString#(%04f#9P"))) OrElse
				   keyChar = ControlChars.Back OrElse
				   keyChar = ControlChars.Cr
		End Function

		Protected Overrides Function Parse(ByVal text As String) As Double
			' Reads with the current culture, so the separator must match the user's locale.
			Return Double.Parse(text, CultureInfo.CurrentCulture)
		End Function

		Protected Overrides Function Truncate(value As Double) As Double
			' Math.Round uses round-half-to-even by default, so with zero places 2.5 becomes 2 and
			' 1.5 becomes 2; it accepts 0 to 15 places.
			Return Math.Round(value, DecimalPlaces)
		End Function

	End Class

	''' <summary>
	''' Uses the base behaviour unchanged: ChangeType parsing, current-culture formatting, no
	''' truncation and no key filtering.
	''' </summary>
	<CLSCompliant(False)>
	Public Class UpDownBoxLong
		Inherits UpDownBox(Of Int64)

	End Class

    <System.CLSCompliant(False)>
    Public Class UpDownBoxTime
        Inherits UpDownBox(Of Long)

        ''' <summary>
        ''' Milliseconds, as FormTrim sets them, shown as whole seconds hh:mm:ss. The colons are
        ''' escaped because TimeSpan custom formats throw FormatException on unescaped literal
        ''' characters.
        ''' </summary>
        Protected Overrides Function Format(value As Long) As String
            Dim span = TimeSpan.FromMilliseconds(value)
            Return span.ToString("hh\:mm\:ss")
        End Function

        Protected Overrides Function KeyPressCanUse(keyChar As Char) As Boolean
            ' Every key is allowed; text without three colon-separated numbers fails in Parse and
            ' is restored when the box loses focus.
            Return True
        End Function

        ''' <summary>
        ''' Expects exactly three colon-separated integer fields and throws otherwise. Example:
        ''' "01:02:03" gives (3600 + 120 + 3) * 1000 = 3723000 milliseconds.
        ''' </summary>
        Protected Overrides Function Parse(text As String) As Long
            Dim arrs = text.Split(":")
            Dim hour As Int32 = Integer.Parse(arrs(0))
            Dim minute As Int32 = Integer.Parse(arrs(1))
            Dim second As Int32 = Integer.Parse(arrs(2))
            Return (hour * 3600 + minute * 60 + second) * 1000L
        End Function

    End Class

    <System.CLSCompliant(False)>
    Public Class UpDownBoxTimeDelay
        Inherits UpDownBox(Of Long)


        Protected Overrides Function Format(value As Long) As String

            ' The value is read as seconds, and "ss" prints the seconds component as two digits,
            ' for example 5 as "05".
            Dim span = TimeSpan.FromSeconds(value)
            Return span.ToString("ss")

        End Function

        Protected Overrides Function KeyPressCanUse(keyChar As Char) As Boolean
            Return True
        End Function

        Protected Overrides Function Parse(text As String) As Long
            ' Long.Parse uses the current culture; a failure here is caught by the lost-focus
            ' handler, which restores the previous text.
            Return Long.Parse(text)
        End Function

        Protected Overrides Function Truncate(value As Long) As Long
            ' Defers to the base, which returns the value unchanged.
            Return MyBase.Truncate(value)
        End Function
    End Class
End Namespace
