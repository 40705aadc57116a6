' Draws a label with a rounded background and with text placed by its alignment and padding. It
' calls private framework members, found by reflection, for string formatting, mnemonic-aware
' drawing and tooltip animation. The shared constructor resolves those members once. OnPaint fills
' the background, measures the text with a framework-built StringFormat, places the measured box
' through ContentAlignToRectangleF, and then draws through the internal mnemonic path or through
' SetCompatibleString.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports CustTypes
Imports PublicUntility.Extension

Namespace Controls
class LabelEx
	inherits Label
	''' <summary>
	''' Private framework members are looked up once per type. A lookup yields Nothing when the
	''' member is absent. OnPaint uses these results without checking, and WndProc checks only the tooltip field.
	''' </summary>
	shared sub New()
		InfoShowToolTip = GetType(ToolTip).GetField("Active", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
		  '获取Tooltip是否已经激活
		  InfoAnimate = GetType(Control).GetMethod("get_Animate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {}, New Reflection.ParameterModifier() {})
		  '获取StringFormat对象
		  InfoCreateStringFormat = GetType(Control).GetMethod("CreateStringFormat", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
	end sub
	sub new()
		InitializeComponent()
	end sub

	<DefaultValue(GetType(Color), "Transparent")> _
	<Category("Appearance")> _
	<Bindable(True)> _
	Public Shadows Property BackColor() As Color

	<Category("Appearance")> _
	<DefaultValue(GetType(Color), "")> _
	<Bindable(True)> _
	Public Property BorderColor() As Color

	Public Property BorderSides() As AnchorStyles

	<Category("Appearance")> _
	<Bindable(True)> _
	<DefaultValue(0)> _
	Public Property BorderThickness() As Integer

	<DefaultValue(GetType(ArcRadiusF), "0,0,0,0")> _
    <Category("Appearance")> _
    <Bindable(True)> _
    Public Property CornerRadius() As ArcRadiusF

	''' <summary>
	''' CreateParams is read when the window handle is created, so changing ExStyleTransparent later
	''' takes effect only once the handle is recreated.
	''' </summary>
	Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            If Me.ExStyleTransparent Then
                cp.ExStyle = cp.ExStyle Or &H20  'ws_ex_transparent
            End If
            Return cp
        End Get
    End Property

	Public Property CursorDefault() As Cursor

	Protected Overrides ReadOnly Property DefaultCursor() As Cursor
        Get
            ' While CursorDefault is Nothing, the base default cursor is used.
            Return If(CursorDefault, MyBase.DefaultCursor)
        End Get
    End Property

	Public Property ExStyleTransparent() As Boolean

	Protected Overrides ReadOnly Property ShowFocusCues() As Boolean
        Get
            Return True
        End Get
    End Property

	''' <summary>
	''' The getter always returns True and the setter discards its value, so assigning this property
	''' changes nothing.
	''' </summary>
	<Category("Behavior")> _
	<DefaultValue(True)> _
	<Bindable(True)> _
	Shadows Property UseCompatibleTextRendering() As Boolean
        Get
            Return True
        End Get
        Set(ByVal val As Boolean)
        End Set
	End Property
	
	private shared readonly InfoCreateStringFormat As reflection.MethodInfo
	private shared readonly InfoShowToolTip As Reflection.FieldInfo
	private shared readonly InfoAnimate As Reflection.MethodInfo
	
    Private Sub InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        With e.Graphics
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.PixelOffsetMode = PixelOffsetMode.HighSpeed
            Dim rectf As RectangleF = Me.ClientRectangle
            ' The whole client area is filled with the corner radii before any text is drawn, so
            ' the text paints over the background.
            g.DrawByArcRadius(CornerRadius, rectf, BackColor)


            Dim textPadding As Padding = Me.Padding
            Dim measureFormat As Object = InfoCreateStringFormat.Invoke(Me, Nothing)
            ' The measuring width is the control width less the horizontal padding, so the text
            ' wraps inside the padded area. ToSize then truncates the measured size to whole
            ' pixels.
            Dim sizeAuto As Size = .MeasureString(Text, Font, Width - textPadding.Horizontal, measureFormat).ToSize
            ' Each StringFormat from CreateStringFormat is disposed right after its use, and a
            ' second one is created below for drawing.
            DirectCast(measureFormat, IDisposable).Dispose()

            Dim rectfText As RectangleF = ContentAlignToRectangleF(sizeAuto, textPadding, New RectangleF(PointF.Empty, Size))

            Dim formatString As Object = InfoCreateStringFormat.Invoke(Me, Nothing)

            ' The internal drawing path is tried only when mnemonics are enabled and keyboard cues
            ' are shown. If either private member cannot be found, drawing falls back to
            ' SetCompatibleString with the same rectangle.
            If Me.UseMnemonic AndAlso MyBase.ShowKeyboardCues Then
                Dim typeTextRenderer As Type = GetType(TextRenderer)
                Dim fieldInfo As Reflection.FieldInfo = typeTextRenderer.GetField("MnemonicHintHash", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                Dim method As reflection.MethodInfo = _
                    typeTextRenderer.GetMethod("DrawTextInternal", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static, nothing, New Type() {GetType(Graphics), GetType(String), GetType(Font), GetType(Rectangle), GetType(Color), GetType(TextFormatFlags)}, New Reflection.ParameterModifier() {})

                If fieldInfo IsNot Nothing AndAlso method IsNot Nothing Then
                    ' The private static field's value is passed as the TextFormatFlags of the
                    ' internal draw call, and the text rectangle is rounded to integers for that
                    ' call.
                    Dim paintingFlags As Integer = CInt(fieldInfo.GetValue(Nothing))


                    method.Invoke(Nothing, New Object() {g, Text, Font, Rectangle.Round(rectfText), ForeColor, CType(paintingFlags, TextFormatFlags)})
                Else
                    g.SetCompatibleString(rectfText, Text, Font, ForeColor, formatString)
                End If
            Else
                g.SetCompatibleString(rectfText, Text, Font, ForeColor, formatString)
            End If
            DirectCast(formatString, IDisposable).Dispose()

        End With

    End Sub

	''' <summary>
	''' Places a box of the given size inside bounds less padding, as TextAlign says.
	''' </summary>
	Private Function ContentAlignToRectangleF(size As Size, padding As Padding, bounds As RectangleF) As RectangleF
		' Example: bounds of 100x40, padding of 5 on each side and a 30x10 box with MiddleCenter
		' give an area of (5,5,90,30), x = 5 + (90-30)/2 = 35 and y = 5 + (30-10)/2 = 15.
		Dim area As New RectangleF(bounds.X + padding.Left, bounds.Y + padding.Top, bounds.Width - padding.Horizontal, bounds.Height - padding.Vertical)
		Dim x As Single = area.X
		Dim y As Single = area.Y
		' Left and top alignments match no case, so they keep the area's X or Y. A box wider than
		' the area gets a negative offset when centered or right-aligned, which starts it left of
		' the padded area.
		Select Case TextAlign
			Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
				x = area.X + (area.Width - size.Width) / 2
			Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
				x = area.Right - size.Width
		End Select
		Select Case TextAlign
			Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
				y = area.Y + (area.Height - size.Height) / 2
			Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
				y = area.Bottom - size.Height
		End Select
		Return New RectangleF(x, y, size.Width, size.Height)
	End Function

	Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
		MyBase.OnTextChanged(e)
		' A repaint is needed because the text rectangle is computed only during OnPaint.
		Invalidate()
	End Sub
	''' <summary>label自带的PerformClick无法出发click事件,需要自己实现</summary>  
	Sub PerformClick()
		' Before the handle exists, the call does nothing and no Click is raised.
		If IsHandleCreated Then
			Me.OnClick(EventArgs.Empty)
		End If
	End Sub
	Protected Overrides Sub WndProc(ByRef m As Message)
		With m
			Select Case m.Msg
				Case &HA0 'Win32.WM_NCMOUSEMOVE
					' The animate getter is invoked only when the tooltip field was found, this
					' control is an instance of that field's declaring type, and the field reads
					' False. The message always goes on to the base handler afterwards.
					If InfoShowToolTip IsNot Nothing AndAlso InfoShowToolTip.DeclaringType.IsInstanceOfType(Me) AndAlso Not (DirectCast(InfoShowToolTip.GetValue(Me), Boolean)) Then
						
						InfoAnimate.Invoke(Me, Nothing)
					End If
			End Select
		End With
	
		MyBase.WndProc(m)
	End Sub

End class
end namespace
