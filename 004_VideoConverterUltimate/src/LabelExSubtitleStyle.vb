' Paints a subtitle style sample: a rounded box filled with the style's back colour and outlined
' in its border colour, with the label text on top in TextColor. The mouse enter and leave
' overrides only set a flag; OnPaint reads it and swaps the outline to the control's own
' BorderColor while the pointer is over the label.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports CustTypes
Imports PublicUntility.Extension.DpiEx

Partial Friend Class LabelExSubtitleStyle
    Inherits VideoConverterUltimate.Controls.LabelEx

#Region "Variables"

    Private _mouseEntered As Boolean

#End Region


    Public Property Selected As Boolean

    Public Property StringFormat As StringFormat

    Public Property StyleColors As SubtitleStyleColors

    Public Property TextColor As Color

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)

        _mouseEntered = True

        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)

        _mouseEntered = False

        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim borderColor = StyleColors.TextBorderColor

        If _mouseEntered Then
            borderColor = Me.BorderColor
        End If
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
        ' Draw Background and border color
        Dim rectangle = ClientRectangle
        ' Trimming the right and bottom edges keeps the outline stroke inside the client area; a
        ' 100 by 30 client gives a 99 by 29.5 shape.
        Dim borderRectangle = New ArcRectangleF(rectangle.X, rectangle.Y, rectangle.Width - 1, rectangle.Height - 0.5)
        Dim radius = New ArcRadiusF(Ix(5))
        Using borderPen = New Pen(borderColor, Ix(1)), backgroundBrush = New SolidBrush(StyleColors.TextBackColor), textBrush = New SolidBrush(TextColor)
            ' Filling before stroking keeps the outline on top of the background edge.
            e.Graphics.FillRoundedRectangle(backgroundBrush, borderRectangle, radius)
            e.Graphics.DrawRoundedRectangle(borderPen, borderRectangle, radius)
            ' Draw text
            e.Graphics.DrawString(Text, Font, textBrush, rectangle, StringFormat)
        End Using
    End Sub

End Class
