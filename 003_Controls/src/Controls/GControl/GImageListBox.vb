' Owner-paints a ListBox's rows in three looks, selected, hovered and normal, each with its own
' back, border and fore colors and rounded corners. The mouse handlers record which row is under
' the pointer and invalidate only the rows that gain or lose hover. The DrawItem handler then
' repaints each row into its own buffer and picks its look from the row state and a fresh hit test
' of the cursor. Each appearance property raises PropertyChanged when set but does not repaint the
' control.
Imports CustTypes
Imports PublicUntility.Extension
Imports Zenvitor.Infrastructure.Utility
Imports System.ComponentModel

Namespace Controls.GControl
Public Class GImageListBox
	Inherits ListBox
	Implements INotifyPropertyChanged

	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' Turns a lambda such as Function() Me.CornerRadius into the property name through
	''' ExtractPropertyName, so the setters need no string literals.
	''' </summary>
	Protected Overloads Sub OnPropertyChanged(Of T)(propertyExpression As System.Linq.Expressions.Expression(Of Func(Of T)))
		Dim propertyName = PublicUntility.Extension.ExpressionExt.ExtractPropertyName(propertyExpression)
		OnPropertyChanged(propertyName)
	End Sub

	Protected Overloads Sub OnPropertyChanged(propertyName As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub

	''' <summary>
	''' Index of the row last seen under the pointer, or -1 when there is none; MouseMove compares
	''' against it to repaint only on change.
	''' </summary>
	Private mouseOverItemIndex As Int32 = -1

	Public Property CornerRadius As ArcRadiusF
		Set(ByVal value As ArcRadiusF)
			_CornerRadius = value
			OnPropertyChanged(Function() Me.CornerRadius)
		End Set
		Get
			Return _CornerRadius
		End Get
	End Property
	Private _CornerRadius As ArcRadiusF

	Public Property DownBackColor As Color
		Set(value As Color)
			_DownBackColor = value
			OnPropertyChanged(Function() Me.DownBackColor)
		End Set
		Get
			Return _DownBackColor
		End Get
	End Property
	Private _DownBackColor As Color

	Public Property DownBorderColor As Color
		Set(value As Color)
			_DownBorderColor = value
			OnPropertyChanged(Function() Me.DownBorderColor)
		End Set
		Get
			Return _DownBorderColor
		End Get
	End Property
	Private _DownBorderColor As Color

	Public Property DownForeColor As Color
		Set(value As Color)
			_DownForeColor = value
			OnPropertyChanged(Function() Me.DownForeColor)
		End Set
		Get
			Return _DownForeColor
		End Get
	End Property
	Private _DownForeColor As Color

	Public Property HoverBackColor As Color
		Set(value As Color)
			_HoverBackColor = value
			OnPropertyChanged(Function() Me.HoverBackColor)
		End Set
		Get
			Return _HoverBackColor
		End Get
	End Property
	Private _HoverBackColor As Color

	Public Property HoverBorderColor As Color
		Set(value As Color)
			_HoverBorderColor = value
			OnPropertyChanged(Function() Me.HoverBorderColor)
		End Set
		Get
			Return _HoverBorderColor
		End Get
	End Property
	Private _HoverBorderColor As Color

	Public Property HoverForeColor As Color
		Set(value As Color)
			_HoverForeColor = value
			OnPropertyChanged(Function() Me.HoverForeColor)
		End Set
		Get
			Return _HoverForeColor
		End Get
	End Property
	Private _HoverForeColor As Color

	Public Property NormalBackColor As Color
		Set(value As Color)
			_NormalBackColor = value
			OnPropertyChanged(Function() Me.NormalBackColor)
		End Set
		Get
			Return _NormalBackColor
		End Get
	End Property
	Private _NormalBackColor As Color

	Public Property NormalBorderColor As Color
		Set(value As Color)
			_NormalBorderColor = value
			OnPropertyChanged(Function() Me.NormalBorderColor)
		End Set
		Get
			Return _NormalBorderColor
		End Get
	End Property
	Private _NormalBorderColor As Color

	Public Property NormalForeColor As Color
		Set(value As Color)
			_NormalForeColor = value
			OnPropertyChanged(Function() Me.NormalForeColor)
		End Set
		Get
			Return _NormalForeColor
		End Get
	End Property
	Private _NormalForeColor As Color

	''' <summary>
	''' Returning False stops the base ListBox from drawing focus rectangles over the custom row
	''' painting.
	''' </summary>
	Protected Overrides ReadOnly Property ShowFocusCues As Boolean
		Get
			Return False
		End Get
	End Property

	Public Property TextAlign As ContentAlignment
		Set(value As ContentAlignment)
			_TextAlign = value
			OnPropertyChanged(Function() Me.TextAlign)
		End Set
		Get
			Return _TextAlign
		End Get
	End Property
	Private _TextAlign As ContentAlignment

	''' <summary>
	''' SupportsTransparentBackColor is enabled before BackColor becomes Transparent, because
	''' WinForms rejects a transparent BackColor on a control without that style.
	''' </summary>
	Sub New()
		AutoSize = False
		Font = AppCore.Fonts.Font12

		ResizeRedraw = True
		DoubleBuffered = True

		SetStyle(ControlStyles.SupportsTransparentBackColor, True)
		SetStyle(ControlStyles.Opaque, False)

		Padding = Padding.Empty
		Margin = Padding.Empty

		ForeColor = Color.Transparent
		BackColor = Color.Transparent

		BorderStyle = Windows.Forms.BorderStyle.None

		' With IntegralHeight off, the list keeps the height it is given instead of shrinking to a
		' whole number of rows.
		IntegralHeight = False

		AddHandler MouseEnter, AddressOf UserControl_MouseEnter
		AddHandler MouseLeave, AddressOf UserControl_MouseLeave
		AddHandler MouseMove, AddressOf UserControl_MouseMove

		AddHandler DrawItem, AddressOf UserControl_DrawItem
	End Sub

	Private Sub UserControl_MouseEnter(ByVal sender As Object, ByVal args As EventArgs)
		Dim ctrl As Control = TryCast(sender, Control)
		If ctrl IsNot Nothing AndAlso ctrl.Parent IsNot Nothing Then
			ctrl.Parent.ResetCursor()
		End If
	End Sub

	''' <summary>
	''' Repaints the row that was hovered so it drops its hover look, then clears the record; the
	''' range check skips the -1 case.
	''' </summary>
	Private Sub UserControl_MouseLeave(ByVal sender As Object, ByVal args As EventArgs)
		If Items.Count > 0 Then
			If mouseOverItemIndex.IsClamp(0, Items.Count - 1) Then
				Invalidate(GetItemRectangle(mouseOverItemIndex))
			End If
			mouseOverItemIndex = -1
		End If
	End Sub

	''' <summary>
	''' IndexFromPoint returns -1 below the last row. Moving from row 2 to row 3 invalidates both
	''' rectangles, so row 2 redraws as normal and row 3 as hovered.
	''' </summary>
	Private Sub UserControl_MouseMove(ByVal sender As Object, ByVal args As MouseEventArgs)
		If Items.Count > 0 Then
			Dim mouseOveredIndex = IndexFromPoint(args.Location)
			If Not mouseOverItemIndex = mouseOveredIndex Then
				If mouseOverItemIndex.IsClamp(0, Items.Count - 1) Then
					Invalidate(GetItemRectangle(mouseOverItemIndex))
				End If
				If mouseOveredIndex.IsClamp(0, Items.Count - 1) Then
					Invalidate(GetItemRectangle(mouseOveredIndex))
				End If
				mouseOverItemIndex = mouseOveredIndex
			End If
		End If
	End Sub

	Private Sub UserControl_DrawItem(ByVal sender As Object, ByVal args As DrawItemEventArgs)
		' DrawItem can arrive with Index -1, for example on an empty list, so the index is checked
		' through IsClampNeq before Items is read.
		If Items.Count > 0 AndAlso args.Index.IsClampNeq(-1, Items.Count) Then
			Dim scaleX, scaleY As Single
			' RefreshDpi fills scaleX and scaleY, and they are passed to every rounded-path call
			' so the corner radius follows the display scaling.
			DpiEx.RefreshDpi(TryCast(sender, Control), scaleX, scaleY)

			Dim itemRect As Rectangle = args.Bounds

			'绘制背景色
			Using bg = BufferedGraphicsManager.Current.Allocate(args.Graphics, itemRect)

				Dim g = bg.Graphics
				' Under Mono the row's buffer starts at (0, 0) rather than at the row; this moves it there.
				If g.Transform.IsIdentity Then g.TranslateTransform(-itemRect.X, -itemRect.Y)
				g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
				g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
				g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half

				' Every state first fills the full rectangle with the normal color, so the corners
				' left outside a rounded selected or hover path show that color.
				Using backBrush As New SolidBrush(NormalBackColor)
					g.FillRectangle(backBrush, itemRect)
				End Using

				Dim itemText = Me.GetItemText(Items(args.Index))
				' The measured height centers the text vertically: with ItemHeight 30 and a text
				' height of 18, the text is drawn at Top + 6, and always 6 pixels in from the
				' left.
				Dim textSize = g.MeasureString(itemText, args.Font)

				' Selection wins over hover, and an empty Down color falls back to the matching
				' Normal color. A disabled control uses ControlLight behind and ControlDark for
				' the text.
				If (args.State And DrawItemState.Selected) = DrawItemState.Selected Then
					Using path = itemRect.CreateRoundPath(CornerRadius, scaleX, scaleY)
						Using backBrush As New SolidBrush((If(Enabled, If(DownBackColor.IsEmpty, NormalBackColor, DownBackColor), SystemColors.ControlLight)))
							g.FillPath(backBrush, path)
						End Using
					End Using
					If Not DownBorderColor.IsEmpty Then
						Using borderPen As New Pen(DownBorderColor)
							g.DrawRoundRectangle(New RoundRectangleArgs() With {
								.Rectangle = itemRect,
								.CornerRadius = CornerRadius,
								.ScaleX = scaleX,
								.ScaleY = scaleY,
								.DrawBorder = True,
								.BorderPen = borderPen
								})
						End Using
					End If
					Using foreBrush As New SolidBrush((If(Enabled, If(DownForeColor.IsEmpty, NormalForeColor, DownForeColor), SystemColors.ControlDark)))
						g.DrawString(itemText, args.Font, foreBrush, itemRect.Left + 6, itemRect.Top + (ItemHeight - textSize.Height) / 2)
					End Using
				ElseIf (args.State And DrawItemState.HotLight) = DrawItemState.HotLight OrElse
						args.Index = IndexFromPoint(PointToClient(MousePosition)) Then
					' Hover counts if the state carries HotLight or the cursor's current hit test
					' lands on this row. The mouse handlers only invalidate and set no item state,
					' so this test is what makes the hovered row look hovered.
					Using path = itemRect.CreateRoundPath(CornerRadius, scaleX, scaleY)
						Using backBrush As New SolidBrush((If(HoverBackColor.IsEmpty, NormalBackColor, HoverBackColor)))
							g.FillPath(backBrush, path)
						End Using
					End Using
					' The border is drawn only when a hover border color is set; otherwise the row
					' shows just the filled rounded path.
					If Not HoverBorderColor.IsEmpty Then
						Using borderPen As New Pen(HoverBorderColor)
							g.DrawRoundRectangle(New RoundRectangleArgs() With {
								.Rectangle = itemRect,
								.CornerRadius = CornerRadius,
								.ScaleX = scaleX,
								.ScaleY = scaleY,
								.DrawBorder = True,
								.BorderPen = borderPen
								})
						End Using
					End If
					Using foreBrush As New SolidBrush((If(Enabled, If(HoverForeColor.IsEmpty, NormalForeColor, HoverForeColor), SystemColors.ControlDark)))
						g.DrawString(itemText, args.Font, foreBrush, itemRect.Left + 6, itemRect.Top + (ItemHeight - textSize.Height) / 2)
					End Using
				Else
					' Normal rows draw only text over the background filled above.
					Using foreBrush As New SolidBrush((If(Enabled, NormalForeColor, SystemColors.ControlDark)))
						g.DrawString(itemText, args.Font, foreBrush, itemRect.Left + 6, itemRect.Top + (ItemHeight - textSize.Height) / 2)
					End Using
				End If

				' Render copies the buffer onto args.Graphics and must run before the Using block
				' disposes the buffer.
				bg.Render()
			End Using

		End If
	End Sub
End Class
End Namespace
