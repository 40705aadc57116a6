' Draws a clickable button that shows one of three images, picked by mouse state, with a caption
' beside it, and opens a context menu below itself when clicked. The mouse overrides set two flags
' and call Invalidate. OnPaint then reads those flags to choose DownImage, HoverImage or
' NormalImage. A click opens DropDownMenu through ShowDropDown, but only when a menu is assigned.
' SetImages assigns all three images at once and takes ImageSize from the normal image.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class DropDownButton


    Private Shared ReadOnly arrowSize As Size
    Private Shared ReadOnly imageTextSpacing As Integer
    Private Shared ReadOnly textStrFormat As StringFormat

    ''' <summary>
    ''' Runs once for the type, so every instance shares one StringFormat that centres the text
    ''' without wrapping or clipping.
    ''' </summary>
    Shared Sub New()
        arrowSize = New Size(9, 6)
        imageTextSpacing = 9
        textStrFormat = New StringFormat(StringFormatFlags.NoClip Or StringFormatFlags.NoWrap)
        textStrFormat.Alignment = StringAlignment.Center
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.UpdateWidth()
    End Sub

    <DefaultValue(GetType(Size), "24, 24")>
    Public Property ImageSize As Size
        Get
            Return New Size(Me.imageSize_.Width, Me.imageSize_.Height)
        End Get
        Set(ByVal value As Size)
            ' Changing the size also updates the width and forces a repaint.
            Me.imageSize_ = value
            Me.UpdateWidth()
            Me.Invalidate()
        End Set
    End Property



    Public Property DropDownMenu As ContextMenuStrip

    Public Property DropDownCtrl As ToolStripDropDown

    Private imageSize_ As New Size(24, 24)
    Private textStr_ As String

    Private mouseIsOn_ As Boolean
    Private mouseIsDown_ As Boolean


    <DefaultValue(False)>
    Public Property AutoWidth As Boolean

    Public Sub UpdateWidth()
        If Not Me.AutoWidth Then
            Return

        End If
    End Sub

    ''' <summary>
    ''' A pressed mouse takes priority over hover: pressed gives RGB(60,60,60), and otherwise the
    ''' result is 20 on each channel.
    ''' </summary>
    Private Function GetForeColor() As Color
        Dim gray As Integer = 20

        If Me.mouseIsDown_ Then
            gray = 60
        ElseIf Me.mouseIsOn_ Then
            gray = 20
        End If

        Return Color.FromArgb(gray, gray, gray)
    End Function

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        ' The base OnClick runs first, so Click handlers fire before the menu appears.
        If Me.DropDownMenu IsNot Nothing Then
            Me.ShowDropDown()
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Invalidate makes OnPaint run again with the new flag, so the pressed image shows.
        Me.mouseIsDown_ = True
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        Me.mouseIsOn_ = True
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        Me.mouseIsOn_ = False
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        Me.mouseIsDown_ = False
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g = e.Graphics

        g.SmoothingMode = SmoothingMode.AntiAlias

        Dim curImage As Image

        ' Pressed is checked before hover. If the image for the current state is Nothing, the next
        ' state down is used. If NormalImage is also Nothing, nothing is drawn.
        If Me.mouseIsDown_ AndAlso Me.DownImage IsNot Nothing Then
            curImage = Me.DownImage
        ElseIf Me.mouseIsOn_ AndAlso Me.HoverImage IsNot Nothing Then
            curImage = Me.HoverImage
        Else
            curImage = Me.NormalImage
        End If
        If curImage IsNot Nothing Then

            ' The image is drawn at its own pixel size at x=39, y=2, not at ImageSize. The frame
            ' sits 2 px outside it, so a 24x24 image gets a frame from (37,0) that is 28x28.
            Dim area As New RectangleF(35 + 4, 2, curImage.Width, curImage.Height)
            g.DrawImage(curImage, area)
            Using framePen As New Pen(Brushes.Gray)
                g.DrawRectangle(framePen, area.X - 2, area.Y - 2, area.Width + 2 * 2, area.Height + 2 * 2)
            End Using


            ' For a 200 px wide control and a 24x24 image, the text box starts at x=68, with width
            ' 200-24-10=166 and height 28.
            Dim txtArea = New RectangleF(area.Right + 5, 0, Me.Size.Width - area.Width - 10, curImage.Height + 4)
            Using txtFont As New Font("ו‌", 10)
                g.DrawString(Me.TextStr, txtFont, Brushes.LightGray, txtArea)
            End Using
        End If
    End Sub

    Public Sub SetImages(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgSelected As Image)

        Me.NormalImage = imgNormal
        Me.HoverImage = imgHover
        Me.DownImage = imgSelected

        ' Reads imgNormal.Size, so imgNormal must not be Nothing.
        Me.ImageSize = imgNormal.Size
        Me.Invalidate()
    End Sub
    Public Sub ShowDropDown()
        Debug.WriteLine(DropDownCtrl)

        ' The bottom-left corner of the button is converted to screen coordinates, so the menu
        ' opens just under it. DropDownMenu must be set before this is called.
        Dim pt = Me.PointToScreen(New Point(0, Me.Height))
        Me.DropDownMenu.Show(pt)


    End Sub


    Public Property DownImage As Image


    ''' <summary>
    ''' 表示鼠标是否按下
    ''' </summary>
    Private Property MouseIsDown As Boolean
        Get
            Return Me.mouseIsDown_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseIsDown_ = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 表示鼠标是否在控件内
    ''' </summary>
    Private Property MouseIsOn As Boolean
        Get
            Return Me.mouseIsOn_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseIsOn_ = value
            Me.Invalidate()
        End Set
    End Property

    Public Property NormalImage As Image

    Public Property HoverImage As Image

    Public Property TextStr As String
        Get
            Return Me.textStr_
        End Get
        Set(ByVal value As String)
            ' A new caption re-runs the width update and repaints.
            Me.textStr_ = value
            Me.UpdateWidth()
            Me.Invalidate()
        End Set
    End Property

End Class
