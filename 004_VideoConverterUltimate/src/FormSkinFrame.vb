#Region "Imports"

Imports Zenvitor.Infrastructure
Imports AppCore.SkinBase
#End Region

Partial Public Class FormSkinFrame
    Inherits AppCore.FormSkinShadow
    ' Methods


#Region "FieldDefine"

#Region "Const"

    ''' <summary>
    ''' One shared header height for every window of this type; derived windows read it but cannot
    ''' change it.
    ''' </summary>
    Protected Shared ReadOnly HEADER_HEIGHT As Int32 = 85


    ''' <summary>
    ''' Standard Win32 window style bits. They are separate flags, so they can be combined with Or
    ''' without changing each other.
    ''' </summary>
    Public Const WS_SYSMENU = &H80000
    Public Const WS_MINIMIZEBOX = &H20000
#End Region


#Region "Readonly"

    ''' <summary>
    ''' Shared but not ReadOnly, so this one 33 by 33 size belongs to every window of this type, and
    ''' changing it at run time changes it for all of them.
    ''' </summary>
    Private Shared iconSize_ As Size = New Size(33, 33) '对话框标题图标size


    ''' <summary>
    ''' 边距
    ''' </summary>
    Private ReadOnly BorderMargin As Int32 '如果改标题字体大小可以改这个值

#End Region


#Region "Shared"


#End Region


#Region "danamic"

    Private titleAlign_ As TextAlign
    Private titleTextFormat_ As StringFormat

    ''' <summary>
    ''' Each window keeps its own pressed flag for each header button, so a press on one window
    ''' never shows as pressed on another.
    ''' </summary>
    Private mouseDownBtnClose_ As Boolean
    Private mouseDownBtnMax_ As Boolean
    Private mouseDownBtnMin_ As Boolean

    ''' <summary>
    ''' The hover flags are kept apart from the pressed flags, so a button can be hovered, pressed,
    ''' or both at once.
    ''' </summary>
    Private mouseHoverBtnClose_ As Boolean
    Private mouseHoverBtnMax_ As Boolean
    Private mouseHoverBtnMin_ As Boolean


    Private log As log4net.ILog

    ''' <summary>
    ''' The cursor's offset from the window's corner while the header is dragged; Nothing otherwise.
    ''' </summary>
    Private moveOffset As Size?

    Private Inv As Int32

#End Region
#End Region
#Region "property"


    ''' <summary>
    ''' DefaultValue only tells the designer what to leave out of the generated code. It does not
    ''' set the value; the property starts False only because that is the Boolean default.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)>
    Public Property CanResize As Boolean


    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Return MyBase.CreateParams
        End Get
    End Property

    Protected Shared ReadOnly Property DefaultIconImg As Image
        Get
            Return My.Resources.ProductIcon.Icon.ToBitmap()
        End Get
    End Property

    Protected Shared ReadOnly Property IconSize As Size
        Get
            Return iconSize_
        End Get
    End Property

    Protected Property MouseDownBtnClose As Boolean
        Get
            Return mouseDownBtnClose_
        End Get
        Set(ByVal value As Boolean)
            mouseDownBtnClose_ = value
        End Set
    End Property

    Protected Property MouseDownBtnMax As Boolean
        Get
            Return mouseDownBtnMax_
        End Get
        Set(ByVal value As Boolean)
            mouseDownBtnMax_ = value
        End Set
    End Property

    Protected Property MouseDownBtnMin As Boolean
        Get
            Return mouseDownBtnMin_
        End Get
        Set(ByVal value As Boolean)
            mouseDownBtnMin_ = value
        End Set
    End Property

    Protected Property MouseHoverBtnClose As Boolean
        Get
            Return mouseHoverBtnClose_
        End Get
        Set(ByVal value As Boolean)
            mouseHoverBtnClose_ = value
        End Set
    End Property

    Protected Property MouseHoverBtnMax As Boolean
        Get
            Return mouseHoverBtnMax_
        End Get
        Set(ByVal value As Boolean)
            mouseHoverBtnMax_ = value
        End Set
    End Property

    Protected Property MouseHoverBtnMin As Boolean
        Get
            Return mouseHoverBtnMin_
        End Get
        Set(ByVal value As Boolean)
            mouseHoverBtnMin_ = value
        End Set
    End Property


    Public Property TitleAlign As TextAlign
        Get
            Return titleAlign_
        End Get
        Set(ByVal value As TextAlign)
            titleAlign_ = value
            titleTextFormat_ = Nothing
            Invalidate()
        End Set
    End Property

    Protected Overridable ReadOnly Property TitleFont As Font
        Get
            Return Font
        End Get
    End Property


    ''' <summary>
    ''' Built from TitleAlign (Left, Center and Right match Near, Center and Far), one line, centred
    ''' vertically.
    ''' </summary>
    Protected ReadOnly Property TitleTextFormat As StringFormat
        Get
            If titleTextFormat_ Is Nothing Then titleTextFormat_ = New StringFormat(StringFormatFlags.NoWrap) With {.Alignment = CType(titleAlign_, StringAlignment), .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
            Return titleTextFormat_
        End Get
    End Property


    ''' <summary>
    ''' The header row, where a press of the left button moves the window.
    ''' </summary>
    Protected Overridable ReadOnly Property WindowMovingRegion As Region
        Get
            Return New Region(GetTitleRect())
        End Get
    End Property

    ''' <summary>
    ''' The dialogs paint no header band of their own; the main window gives its colour.
    ''' </summary>
    Protected Overridable ReadOnly Property WinHeaderBrush As Brush
        Get
            Return Brushes.Transparent
        End Get
    End Property

    Protected Overridable ReadOnly Property WinTitleBrush As Brush
        Get
            Return SystemBrushes.ControlText
        End Get
    End Property
#End Region

#Region "NestedType"
    ''' <summary>
    ''' Left has the value 0, so a TextAlign that was never assigned means Left.
    ''' </summary>
    Public Enum TextAlign
        Left
        Center
        Right
    End Enum


#End Region

#Region "method"
#Region "Constructor"


#End Region

#Region "Methods"

    ''' <summary>
    ''' Draws the minimise, maximise (restore while maximised) and close buttons the window has.
    ''' </summary>
    Protected Overridable Sub DrawButtons(ByVal graphics As Graphics)
        Using pen As New Pen(WinTitleBrush, 1.5F)
            Dim rect As Rectangle = GetCloseButtonRect()
            If Not rect.IsEmpty Then
                rect = DrawButtonBack(graphics, rect, mouseHoverBtnClose_, mouseDownBtnClose_)
                graphics.DrawLine(pen, rect.Left, rect.Top, rect.Right, rect.Bottom)
                graphics.DrawLine(pen, rect.Left, rect.Bottom, rect.Right, rect.Top)
            End If
            rect = GetMaxButtonRect()
            If Not rect.IsEmpty Then
                rect = DrawButtonBack(graphics, rect, mouseHoverBtnMax_, mouseDownBtnMax_)
                If WindowState = FormWindowState.Maximized Then
                    graphics.DrawRectangle(pen, rect.Left + 3, rect.Top, rect.Width - 3, rect.Height - 3)
                    graphics.DrawRectangle(pen, rect.Left, rect.Top + 3, rect.Width - 3, rect.Height - 3)
                Else
                    graphics.DrawRectangle(pen, rect)
                End If
            End If
            rect = GetMinButtonRect()
            If Not rect.IsEmpty Then
                rect = DrawButtonBack(graphics, rect, mouseHoverBtnMin_, mouseDownBtnMin_)
                graphics.DrawLine(pen, rect.Left, rect.Bottom, rect.Right, rect.Bottom)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shades a header button while hovered (lightly) or held down (more) and gives back the
    ''' rectangle its glyph is drawn in.
    ''' </summary>
    Protected Shared Function DrawButtonBack(ByVal graphics As Graphics, ByVal rect As Rectangle, ByVal hover As Boolean, ByVal down As Boolean) As Rectangle
        If hover OrElse down Then
            Using brush As New SolidBrush(Color.FromArgb(If(down, 120, 60), Color.Gray))
                graphics.FillRectangle(brush, rect)
            End Using
        End If
        rect.Inflate(-4, -4)
        Return rect
    End Function

    ''' <summary>
    ''' The buttons are 18 px squares 10 px apart; the close button is 10 px in from the top right.
    ''' </summary>
    Protected Overridable Function GetCloseButtonRect() As Rectangle
        Return If(ControlBox, New Rectangle(ClientSize.Width - 28, 8, 18, 18), Rectangle.Empty)
    End Function


    Protected Overridable Function GetIconRect() As Rectangle
        Return New Rectangle(BorderMargin, BorderMargin, IconSize.Width, IconSize.Height)
    End Function

    ''' <summary>
    ''' Left of the close button, for a resizable window with a maximise box.
    ''' </summary>
    Protected Overridable Function GetMaxButtonRect() As Rectangle
        Return If(ControlBox AndAlso CanResize AndAlso MaximizeBox, New Rectangle(ClientSize.Width - 56, 8, 18, 18), Rectangle.Empty)
    End Function

    ''' <summary>
    ''' Left of the maximise button, or of the close button when there is none.
    ''' </summary>
    Protected Overridable Function GetMinButtonRect() As Rectangle
        Return If(ControlBox AndAlso MinimizeBox, New Rectangle(ClientSize.Width - If(MyClass.GetMaxButtonRect().IsEmpty, 56, 84), 8, 18, 18), Rectangle.Empty)
    End Function

    ''' <summary>
    ''' The header row right of the icon.
    ''' </summary>
    Protected Overridable Function GetTitleRect() As Rectangle
        Dim icon As Rectangle = GetIconRect()
        Return New Rectangle(icon.Right, icon.Top, ClientSize.Width - icon.Right, icon.Height)
    End Function

    ''' <summary>
    ''' The signed high and low words of a message parameter, e.g. the y and x of a screen point.
    ''' </summary>
    Private Shared Function HIWORD(ByVal value As Int32) As Int32
        Return value >> 16
    End Function

    Private Shared Function LOWORD(ByVal value As Int32) As Int32
        Return (value << 16) >> 16
    End Function


    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
    End Sub

    Protected Overridable Sub OnCloseButtonClicked()
        Close()
    End Sub

    Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
        MyBase.OnDeactivate(e)
    End Sub


    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
    End Sub

    ''' <summary>
    ''' The left button presses a header button, or starts moving a window in its normal state
    ''' when pressed in the moving region.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button <> MouseButtons.Left Then Return
        mouseDownBtnClose_ = GetCloseButtonRect().Contains(e.Location)
        mouseDownBtnMax_ = GetMaxButtonRect().Contains(e.Location)
        mouseDownBtnMin_ = GetMinButtonRect().Contains(e.Location)
        If Not (mouseDownBtnClose_ OrElse mouseDownBtnMax_ OrElse mouseDownBtnMin_) AndAlso WindowState = FormWindowState.Normal AndAlso WindowMovingRegion IsNot Nothing AndAlso WindowMovingRegion.IsVisible(e.Location) Then
            moveOffset = New Size(MousePosition.X - Left, MousePosition.Y - Top)
        End If
        Invalidate()
    End Sub


    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        mouseHoverBtnClose_ = False
        mouseHoverBtnMax_ = False
        mouseHoverBtnMin_ = False
        Invalidate()
    End Sub


    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If moveOffset.HasValue AndAlso e.Button = MouseButtons.Left Then Location = MousePosition - moveOffset.Value
        Dim close As Boolean = GetCloseButtonRect().Contains(e.Location), max As Boolean = GetMaxButtonRect().Contains(e.Location), min As Boolean = GetMinButtonRect().Contains(e.Location)
        If close <> mouseHoverBtnClose_ OrElse max <> mouseHoverBtnMax_ OrElse min <> mouseHoverBtnMin_ Then
            mouseHoverBtnClose_ = close
            mouseHoverBtnMax_ = max
            mouseHoverBtnMin_ = min
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' A button released where it was pressed acts: close, maximise or restore, minimise.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        moveOffset = Nothing
        If mouseDownBtnClose_ AndAlso GetCloseButtonRect().Contains(e.Location) Then
            OnCloseButtonClicked()
        ElseIf mouseDownBtnMax_ AndAlso GetMaxButtonRect().Contains(e.Location) Then
            WindowState = If(WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
        ElseIf mouseDownBtnMin_ AndAlso GetMinButtonRect().Contains(e.Location) Then
            WindowState = FormWindowState.Minimized
        End If
        mouseDownBtnClose_ = False
        mouseDownBtnMax_ = False
        mouseDownBtnMin_ = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Fills the header band; the windows draw their title and buttons on it.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.FillRectangle(WinHeaderBrush, 0, 0, ClientSize.Width, HEADER_HEIGHT)
    End Sub


    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Invalidate()
    End Sub


    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
    End Sub


    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub


    Protected Overrides Sub UpdateRegion()
    End Sub

    ''' <summary>
    ''' A resizable window in its normal state is sized from its 5 px edges and corners; True when
    ''' the point is on one and m.Result holds the answer.
    ''' </summary>
    Private Function WmNcHitTest(ByRef m As Message) As Boolean
        If Not CanResize OrElse WindowState <> FormWindowState.Normal Then Return False
        Dim pt As Point = PointToClient(New Point(LOWORD(m.LParam.ToInt32()), HIWORD(m.LParam.ToInt32())))
        Dim hit As Integer = If(pt.Y < 5, NativeMethod.NativeMethods.HitTests.Top, If(pt.Y >= ClientSize.Height - 5, NativeMethod.NativeMethods.HitTests.Bottom, 0))
        If pt.X < 5 Then
            hit = If(hit = 0, NativeMethod.NativeMethods.HitTests.Left, hit + 1)
        ElseIf pt.X >= ClientSize.Width - 5 Then
            hit = If(hit = 0, NativeMethod.NativeMethods.HitTests.Right, hit + 2)
        End If
        If hit = 0 Then Return False
        m.Result = New IntPtr(hit)
        Return True
    End Function
    ''' <summary>
    ''' override win32 message
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = NativeMethod.NativeMethods.WM_NCHITTEST AndAlso WmNcHitTest(m) Then Return
        MyBase.WndProc(m)
    End Sub

#End Region
#End Region
End Class
