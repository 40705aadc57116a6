' A custom-drawn menu item that paints an image on the left with one line of text beside it. A
' dark background and the hover image appear while the mouse is over it or while it is checked.
' Mouse enter and leave set a private hover flag, and Checked stores the selected state. Changes
' to either flag invalidate the control so OnPaint redraws from them. SetImages supplies both
' images and takes the layout size from the normal image.
Imports System.ComponentModel

<DefaultEvent("Click")>
Public Class MainMenuItem
    'MainMenuItem 接近左侧工具栏的一个组件，本组件混合了图片和文本，单选

    Private Shared ReadOnly strFormat As StringFormat = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
    Private Shared ReadOnly normalForeBrush As Brush
    Private Shared ReadOnly hoverForeBrush As Brush
    Private Shared ReadOnly hvoerBackBrush As Brush
    Private imageSize_ As Size
    Private mouseIsOn_ As Boolean
    Private isChecked_ As Boolean
    <DefaultValue(False)>
    Public Property Checked As Boolean
        Get
            Return isChecked_
        End Get
        Set(value As Boolean)
            ' Only a real change repaints and raises CheckedChanged, so assigning the current
            ' value fires nothing.
            If isChecked_ <> value Then
                isChecked_ = value
                Me.Invalidate()
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private Property MouseIsOn As Boolean
        Get
            Return mouseIsOn_
        End Get
        Set(value As Boolean)
            If mouseIsOn_ <> value Then
                mouseIsOn_ = value
                ' While checked the highlight is already shown, so hover changes need no repaint.
                If Not Checked Then
                    Me.Invalidate()
                End If
            End If
        End Set
    End Property

    Public Property NormalImage As Image
    Public Property HoverImage As Image
    Public Property TextStr As String

    ''' <summary>
    ''' The brushes are shared by every instance; both text brushes are the same colour, so only the
    ''' background marks hover or checked.
    ''' </summary>
    Shared Sub New()
        normalForeBrush = New SolidBrush(Color.WhiteSmoke)
        hoverForeBrush = New SolidBrush(Color.WhiteSmoke)
        hvoerBackBrush = New SolidBrush(Color.FromArgb(55, 51, 52))
        strFormat.Alignment = StringAlignment.Near
        strFormat.LineAlignment = StringAlignment.Center
    End Sub

    Private Function GetImage() As Image
        Return If((mouseIsOn_ OrElse isChecked_), HoverImage, NormalImage)
    End Function

    Public Function MeasureWidth() As Integer
        ' The image sits 10 pixels from the left and the text starts 5 pixels after it, hence the
        ' 15; for example, 60-pixel text and a 24-pixel image give 99.
        Return CInt(Graphics.FromImage(New Bitmap(1, 1)).MeasureString(Me.TextStr, Me.Font).Width) + 15 + Me.ImageSize.Width
    End Function

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        Me.MouseIsOn = True
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        Me.MouseIsOn = False
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim graphics As Graphics = e.Graphics
        Dim image As Image = Me.GetImage
        Dim rect As Rectangle = Me.ClientRectangle
        If Me.MouseIsOn OrElse Me.isChecked_ Then
            graphics.FillRectangle(hvoerBackBrush, rect)
        End If
        If rect.Width > Me.imageSize_.Width Then
            ' The image is centred vertically: a height of 40 with a 24-pixel image gives y = 8.
            graphics.DrawImage(image, New Rectangle(10, CInt(rect.Height / 2 - Me.imageSize_.Height / 2), Me.imageSize_.Width, Me.imageSize_.Height))
        End If
        Dim rectangleF As RectangleF = New Rectangle(Me.imageSize_.Width + 15, 0, rect.Width - (Me.imageSize_.Width + 15), rect.Height)
        graphics.DrawString(Me.TextStr, Me.Font, If((Me.MouseIsOn OrElse Me.isChecked_), hoverForeBrush, normalForeBrush), rectangleF, strFormat)
    End Sub

    Public Sub SetImages(ByVal normalImg As Image, ByVal hoverImg As Image)
        Me.NormalImage = normalImg
        Me.HoverImage = hoverImg
        ' The hover image is drawn scaled into this same size.
        Me.imageSize_ = normalImg.Size
    End Sub

    Public Property ImageSize As Size
        Get
            Return Me.imageSize_
        End Get
        Set(ByVal value As Size)
            Me.imageSize_ = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Sets the item's text and shows it.
    ''' </summary>
    Public Sub ChangeText(ByVal text As String)
        Me.TextStr = text
        ' Setting TextStr alone does not invalidate, so the repaint is requested here.
        Me.Invalidate()
    End Sub

    Public Event CheckedChanged As EventHandler
End Class
