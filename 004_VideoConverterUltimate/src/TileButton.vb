' A menu tile that paints a 16-pixel-offset icon with a centred caption beneath it, plus an
' optional numeric badge, and chooses the image and caption brush from the selected, hovered and
' enabled state. While the tile is selected, clicks and mouse presses are swallowed before the
' base handlers run. Otherwise a press records the screen position, and moves store the offset
' from it. While that offset is non-zero, OnPaint only switches to a move cursor and skips the
' icon and caption. OnPaintBackground draws a bottom separator, and also a dashed frame while the
' tile is selected or hovered.
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public Class TileButton
    Inherits GControl

    Private Shared ReadOnly ImageSize As Size
    Private Shared ReadOnly normalTextBrush As Brush
    Private Shared ReadOnly hoverTextBrush As Brush
    Private Shared ReadOnly selectedTextBrush As Brush
    Private Shared ReadOnly textFmt As StringFormat

    Shared Sub New()
        ' NoWrap and NoClip keep the caption on one line, centred both ways in its rectangle; the
        ' badge number reuses this format.
        textFmt = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        textFmt.Alignment = StringAlignment.Center
        textFmt.LineAlignment = StringAlignment.Center

        ' The brushes are shared by every TileButton and are created once here, so painting
        ' allocates no brush unless SelectColor is set.
        normalTextBrush = New SolidBrush(Images.MainTileNormalTextColor)
        hoverTextBrush = New SolidBrush(Images.MainTileHoverTextColor)

        ImageSize = New Size(16, 16)
        selectedTextBrush = New SolidBrush(Color.FromArgb(&HF9, &H74, &H5F))
    End Sub

    ''' <summary>
    ''' While this is Nothing, Title falls back to Text; an empty string is not Nothing and so shows
    ''' an empty caption.
    ''' </summary>
    Private title_ As String
    Private mouseDownFormPos As Point
    ''' <summary>
    ''' Stored in screen coordinates so the drag offset stays meaningful even though the control
    ''' itself may move during the drag.
    ''' </summary>
    Private mouseDownMousePos As Point
    Private mouseDownMoving As Boolean
    Private movingDiffX As Integer
    Private movingDiffY As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 鼠标位于该button之上时显示的图片
    ''' </summary>
    Public Property ImageHover As Image
    ''' <summary>
    ''' 鼠标不位于该button之上时，且该button不处于选中状态时显示的图片
    ''' </summary>
    Public Property ImageNormal As Image
    ''' <summary>
    ''' 处于选中状态时显示的图片
    ''' </summary>
    Public Property ImageSelected As Image

    ''' <summary>
    ''' Caption under the icon; while no title is set, Text is shown.
    ''' </summary>
    Public Property Title As String
        Get
            ' If with two arguments coalesces: title_ is returned unless it is Nothing, in which
            ' case Text is returned.
            Return If(Me.title_, Me.Text)
        End Get
        Set(value As String)
            Me.title_ = value
        End Set
    End Property

    ''' <summary>
    ''' The same value as ImageNormal.
    ''' </summary>
    Public Property Imeg As Image
        Get
            Return Me.ImageNormal
        End Get
        Set(value As Image)
            Me.ImageNormal = value
            ' Only this setter repaints; the other image setters and SetImages take effect at the
            ' next paint.
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The same value as ImageHover.
    ''' </summary>
    Public Property ImegHover As Image
        Get
            Return Me.ImageHover
        End Get
        Set(value As Image)
            Me.ImageHover = value
        End Set
    End Property

    ''' <summary>
    ''' The same value as ImageSelected.
    ''' </summary>
    Public Property ImegChecked As Image
        Get
            Return Me.ImageSelected
        End Get
        Set(value As Image)
            Me.ImageSelected = value
        End Set
    End Property

    ''' <summary>
    ''' Shown instead of ImageNormal while the tile is disabled.
    ''' </summary>
    Public Property ImegDisable As Image

    Public Property ImegHammer As Image

    Public Property Icon As Image

    Public Property Checked As Boolean

    ''' <summary>
    ''' A number above 0 is drawn in a red circle at the top right corner.
    ''' </summary>
    Public Property BadgeValue As Integer

    ''' <summary>
    ''' Font size of the badge number.
    ''' </summary>
    Public Property BadgeSize As Single = 10.0F

    ''' <summary>
    ''' Caption colour of the selected or hovered tile; Color.Empty keeps the default orange.
    ''' </summary>
    Public Property SelectColor As Color

    Public Sub SetImages(imgNormal As Image, imgHover As Image, imgSelected As Image)
        Me.ImageNormal = imgNormal
        Me.ImageHover = imgHover
        Me.ImageSelected = imgSelected
    End Sub

    Protected Overrides Sub OnClick(e As System.EventArgs)
        ' Clicking the tile that is already selected raises no Click event, because the base
        ' OnClick is skipped.
        If Me.IsSelected Then
            Exit Sub
        End If
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnIsSelectedChanged()
        MyBase.OnIsSelectedChanged()

        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
        ' A selected tile starts no drag tracking and does not raise MouseDown.
        If Me.IsSelected Then
            Exit Sub
        End If

        Me.mouseDownFormPos = Me.Location
        Me.mouseDownMousePos = Me.PointToScreen(New Point(e.X, e.Y))
        Me.mouseDownMoving = True
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(e As System.Windows.Forms.MouseEventArgs)
        If Me.IsSelected Then
            Exit Sub
        End If

        If Me.mouseDownMoving Then
            Dim mousePos = Me.PointToScreen(New Point(e.X, e.Y))

            ' Example: pressed at screen (100, 50) and moved to (104, 50) gives movingDiffX 4 and
            ' movingDiffY 0, which is enough for OnPaint to switch to the drag cursor.
            Me.movingDiffX = mousePos.X - Me.mouseDownMousePos.X
            Me.movingDiffY = mousePos.Y - Me.mouseDownMousePos.Y
        End If

        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)
        If Me.IsSelected Then
            Exit Sub
        End If

        ' Clearing the offsets lets the next paint draw the icon and caption again, and the cursor
        ' set during the drag is put back to Arrow.
        Me.mouseDownMoving = False
        Me.movingDiffX = 0
        Me.movingDiffY = 0

        Me.Cursor = Cursors.Arrow

        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g = e.Graphics

        '移动按复制的窗口时，按下时，显示拖动效果
        If Me.mouseDownMoving AndAlso (Me.movingDiffX <> 0 OrElse Me.movingDiffY <> 0) Then
            Me.Cursor = Cursors.NoMove2D
            Return
        End If

        ' Without ImageNormal, nothing is painted here: no icon, no caption and no badge.
        If Me.ImageNormal IsNot Nothing Then
            If Me.IsSelected OrElse Me.IsHovered Then
                ' Selected uses ImageSelected and hovered uses ImageHover, and either falls back
                ' to ImageNormal when it is Nothing; the icon is drawn at 11, 9 at its own size.
                g.DrawImage(If(If(Me.IsSelected, Me.ImageSelected, Me.ImageHover), Me.ImageNormal), 11, 9)

                If Me.SelectColor.IsEmpty Then
                    ' The caption box starts at 16, 39 and is 42 high; a 100-pixel-wide tile gives
                    ' a box 69 wide.
                    g.DrawString(Me.Title, Me.Font, If(Me.IsSelected, selectedTextBrush, hoverTextBrush), New RectangleF(16, 39, Me.Width - 31, 42), textFmt)
                Else
                    Using brush As New SolidBrush(Me.SelectColor)
                        g.DrawString(Me.Title, Me.Font, brush, New RectangleF(16, 39, Me.Width - 31, 42), textFmt)
                    End Using
                End If
            Else
                ' ImegDisable is used only when the tile is disabled and that image is set;
                ' otherwise ImageNormal is shown.
                g.DrawImage(If(Me.Enabled OrElse Me.ImegDisable Is Nothing, Me.ImageNormal, Me.ImegDisable), 11, 9)

                g.DrawString(Me.Title, Me.Font, If(Me.IsHovered, hoverTextBrush, normalTextBrush), New RectangleF(16, 39, Me.Width - 31, 42), textFmt)
            End If

            If Me.BadgeValue > 0 Then
                ' GraphicsUnit.Pixel makes BadgeSize a pixel height, and the font is disposed
                ' after each paint.
                Using badgeFont As New Font(Me.Font.FontFamily, Me.BadgeSize, FontStyle.Bold, GraphicsUnit.Pixel)
                    Dim text As String = Me.BadgeValue.ToString()
                    ' The diameter is the larger of the font height and the measured text width,
                    ' plus 2. So a short number gets a circle and a long one a wider circle.
                    ' Example: height 12 and width 20 give d = 22, placed at x = Width - 24, y =
                    ' 2.
                    Dim d As Single = Math.Max(badgeFont.Height, g.MeasureString(text, badgeFont).Width) + 2
                    Dim badge As New RectangleF(Me.Width - d - 2, 2, d, d)
                    g.FillEllipse(Brushes.Red, badge)
                    g.DrawString(text, badgeFont, Brushes.White, badge, textFmt)
                End Using
            End If
        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(e As System.Windows.Forms.PaintEventArgs)
        ' Without a parent, neither the separator nor the frame is drawn.
        If Me.Parent Is Nothing Then
            Exit Sub
        End If

        Dim g = e.Graphics

        Dim rc = Me.ClientRectangle
        Using linePen As New Pen(Color.FromArgb(&H27, &H26, &H25))
            ' A one-pixel separator along the bottom row of the tile.
            g.DrawLine(linePen, 0, Me.Height - 1, Me.Width - 1, Me.Height - 1)
        End Using

        If Me.IsSelected OrElse Me.IsHovered Then
            ' The rectangle is inset 3.5 and shrunk by 8. For a 100 by 90 tile this gives (3.5,
            ' 3.5, 92, 82), which is truncated to (3, 3, 92, 82) for drawing. The 4-pixel pen is
            ' centred on that outline.
            Dim r = New RectangleF(CType(rc.X, Single) + 3.5F, CType(rc.Y, Single) + 3.5F, CType(rc.Width, Single) - 8.0F, CType(rc.Height, Single) - 8.0F)
            Using p As New Pen(Color.FromArgb(&HFF, &H74, &H5F), 4.0F)
                p.DashStyle = Drawing2D.DashStyle.Custom
                ' The dash pattern is scaled by the pen width: 6 widths drawn, then 2 widths
                ' blank.
                p.DashPattern = New Single() {6, 2}
                g.DrawRectangle(p, CInt(Math.Truncate(r.X)), CInt(Math.Truncate(r.Y)), CInt(r.Width), CInt(r.Height))
            End Using
        End If
    End Sub
End Class
