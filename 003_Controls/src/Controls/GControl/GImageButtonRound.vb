' Builds four rounded-rectangle background bitmaps for the button (normal, hover, down and
' disabled) and hands them to the inherited background image properties. Each state's fill and
' border colors fall back to another state's colors when left empty, and an empty border color
' leaves that image without a border. The images are sized to the client area minus Padding, and
' the corner radius is scaled by the control's DPI factors. Rendering runs only when the handle is
' created or the size changes, so changing a color property alone does not rebuild the images.
Imports CustTypes
Imports Zenvitor.Infrastructure.Utility
Imports PublicUntility.Extension

Namespace Controls.GControl

	Public Class GImageButtonRound
		Inherits GImageButton

		''' <summary>
		''' Shared by all four images and scaled by the DPI factors before the path is built.
		''' </summary>
		Public Property CornerRadius As ArcRadiusF

		''' <summary>
		''' An empty value falls back to NormalBackColor, never to the hover color.
		''' </summary>
		Public Property DisableBackColor As Color

		Public Property DisableBorderColor As Color

		Public Property DownBackColor As Color

		Public Property DownBorderColor As Color

		''' <summary>
		''' An empty hover color falls back to the normal color; the down state falls back through
		''' hover before reaching normal.
		''' </summary>
		Public Property HoverBackColor As Color

		Public Property HoverBorderColor As Color

		Public Property NormalBackColor As Color

		Public Property NormalBorderColor As Color

		Private Sub Draw(sender As Object, args As EventArgs) Handles Me.HandleCreated, Me.SizeChanged
			' The sender is this control, and the cast exposes the background image properties
			' that the four bitmaps are stored in.
			Dim btn As GImageButton = TryCast(sender, GImageButton)
			If btn IsNot Nothing Then
				Dim scaleX As Single, scaleY As Single
				' The same scale factors feed every path and border call, so the corner rounding
				' follows the display scaling.
				DpiEx.RefreshDpi(btn, scaleX, scaleY)
				Dim clientRect As Rectangle = btn.ClientRectangle
				' For example, a 100x40 client area with Padding 5 on every side gives a 90x30
				' bitmap.
				clientRect = Rectangle.FromLTRB(clientRect.Left + Me.Padding.Left, clientRect.Top + Me.Padding.Top, clientRect.Right - Me.Padding.Right, clientRect.Bottom - Me.Padding.Bottom)
				' Padding at least as large as the control gives a zero or negative size, which
				' Bitmap cannot take, so every image keeps its previous value.
				If clientRect.Width > 0 AndAlso clientRect.Height > 0 Then
					Using bmp As Bitmap = New Bitmap(clientRect.Width, clientRect.Height)
						Using g As Graphics = Graphics.FromImage(bmp)
							g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
							g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
							' The rectangle starts at the bitmap origin, so the padding offset is
							' not baked into the image.
							Dim rect As Rectangle = New Rectangle(0, 0, bmp.Width, bmp.Height)
							Using path As Drawing2D.GraphicsPath = rect.CreateRoundPath(Me.CornerRadius, scaleX, scaleY)
								Using brush As SolidBrush = New SolidBrush(NormalBackColor)
									g.FillPath(brush, path)
								End Using
							End Using
							Dim borderColor As Color = Me.NormalBorderColor
							' With an empty border color only the fill is drawn.
							If borderColor.IsEmpty = False Then
								Using borderPen As Pen = New Pen(borderColor)
									g.DrawRoundRectangle(New RoundRectangleArgs() With {
										.Rectangle = rect,
										.CornerRadius = Me.CornerRadius,
										.ScaleX = scaleX,
										.ScaleY = scaleY,
										.DrawBorder = True,
										.BorderPen = borderPen
										})
								End Using
							End If
						End Using
						' A clone is stored because bmp is disposed at End Using. The normal image
						' also becomes BackgroundImage so that it shows at once.
						btn.BackgroundNormalImage = TryCast(bmp.Clone(), Image)
						btn.BackgroundImage = btn.BackgroundNormalImage
					End Using
					Using bmp As Bitmap = New Bitmap(clientRect.Width, clientRect.Height)
						Using g As Graphics = Graphics.FromImage(bmp)
							g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
							g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
							Dim rect As Rectangle = New Rectangle(0, 0, bmp.Width, bmp.Height)
							Using path As Drawing2D.GraphicsPath = rect.CreateRoundPath(Me.CornerRadius, scaleX, scaleY)
								Using brush As SolidBrush = New SolidBrush(If(Me.HoverBackColor.IsEmpty, Me.NormalBackColor, Me.HoverBackColor))
									g.FillPath(brush, path)
								End Using
							End Using
							Dim borderColor As Color = If(Me.HoverBorderColor.IsEmpty, Me.NormalBorderColor, Me.HoverBorderColor)
							If borderColor.IsEmpty = False Then
								Using borderPen As Pen = New Pen(borderColor)
									g.DrawRoundRectangle(New RoundRectangleArgs() With {
										.Rectangle = rect,
										.CornerRadius = Me.CornerRadius,
										.ScaleX = scaleX,
										.ScaleY = scaleY,
										.DrawBorder = True,
										.BorderPen = borderPen
										})
								End Using
							End If
						End Using
						btn.BackgroundHoverImage = TryCast(bmp.Clone(), Image)
					End Using
					Using bmp As Bitmap = New Bitmap(clientRect.Width, clientRect.Height)
						Using g As Graphics = Graphics.FromImage(bmp)
							g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
							g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
							Dim rect As Rectangle = New Rectangle(0, 0, bmp.Width, bmp.Height)
							Using path As Drawing2D.GraphicsPath = rect.CreateRoundPath(Me.CornerRadius, scaleX, scaleY)
								Using brush As SolidBrush = New SolidBrush(If(Me.DownBackColor.IsEmpty, (If(Me.HoverBackColor.IsEmpty, Me.NormalBackColor, Me.HoverBackColor)), Me.DownBackColor))
									g.FillPath(brush, path)
								End Using
							End Using
							Dim borderColor As Color = If(Me.DownBorderColor.IsEmpty, (If(Me.HoverBorderColor.IsEmpty, Me.NormalBorderColor, Me.HoverBorderColor)), Me.DownBorderColor)
							If borderColor.IsEmpty = False Then
								Using borderPen As Pen = New Pen(borderColor)
									g.DrawRoundRectangle(New RoundRectangleArgs() With {
										.Rectangle = rect,
										.CornerRadius = Me.CornerRadius,
										.ScaleX = scaleX,
										.ScaleY = scaleY,
										.DrawBorder = True,
										.BorderPen = borderPen
										})
								End Using
							End If
						End Using
						btn.BackgroundDownImage = TryCast(bmp.Clone(), Image)
					End Using
					Using bmp As Bitmap = New Bitmap(clientRect.Width, clientRect.Height)
						Using g As Graphics = Graphics.FromImage(bmp)
							g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
							g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
							Dim rect As Rectangle = New Rectangle(0, 0, bmp.Width, bmp.Height)
							Using path As Drawing2D.GraphicsPath = rect.CreateRoundPath(Me.CornerRadius, scaleX, scaleY)
								Using brush As SolidBrush = New SolidBrush(If(Me.DisableBackColor.IsEmpty, Me.NormalBackColor, Me.DisableBackColor))
									g.FillPath(brush, path)
								End Using
							End Using
							Dim borderColor As Color = If(Me.DisableBorderColor.IsEmpty, Me.NormalBorderColor, Me.DisableBorderColor)
							If borderColor.IsEmpty = False Then
								Using borderPen As Pen = New Pen(borderColor)
									g.DrawRoundRectangle(New RoundRectangleArgs() With {
										.Rectangle = rect,
										.CornerRadius = Me.CornerRadius,
										.ScaleX = scaleX,
										.ScaleY = scaleY,
										.DrawBorder = True,
										.BorderPen = borderPen
										})
								End Using
							End If
						End Using
						btn.BackgroundDisableImage = TryCast(bmp.Clone(), Image)
					End Using
					' Assigning Disabled to itself runs its setter with the current value after
					' the new images are in place.
					btn.Disabled = btn.Disabled
					' Forces a repaint with the rebuilt backgrounds.
					btn.Invalidate()
				End If
			End If
		End Sub

	End Class

End Namespace
