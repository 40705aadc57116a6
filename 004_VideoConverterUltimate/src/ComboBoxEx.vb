' An owner-drawn ComboBox whose list items are painted with shared drawing objects. The shared
' constructor builds one StringFormat, brushes and a pen before any instance exists. OnDrawItem
' then paints each item's system background, followed by its text in the black brush, centred in
' the item bounds. The container constructor and Dispose tie the control's component container to
' its lifetime.
Imports System.Runtime.CompilerServices

Public Class ComboBoxEx
    Inherits ComboBox


    ''' <summary>
    ''' These are shared by every ComboBoxEx, so they are created once per application domain, and
    ''' the instance Dispose never releases them.
    ''' </summary>
    Private Shared strFormat As StringFormat
    Private Shared textBrush As Brush
    Private Shared hoverBrush As Brush
    Private Shared hoverBorderPen As Pen

    Private mouseIsOn_ As Boolean

    Shared Sub New()
        strFormat = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)

        textBrush = New SolidBrush(Color.Black)
        hoverBrush = New SolidBrush(Color.FromArgb(47, 43, 44))
        hoverBorderPen = New Pen(Color.FromArgb(63, 58, 59))
        ' This centres the text horizontally only. LineAlignment keeps its default of Near, so
        ' text sits at the top of item bounds that are taller than one line.
        strFormat.Alignment = StringAlignment.Center

    End Sub

    '' 文本和下拉图标的左侧内边距
    Protected ReadOnly textLeftPadding As Integer = 10

    Public Sub New()
    End Sub

#Region " Components Designer "

    Private components As System.ComponentModel.IContainer

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    <DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        components = container
        InitializeComponent()
    End Sub


    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose, where disposing is True, and not
        ' on the finalizer path. The base call runs in both cases.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Properites "

    '' 是否鼠标在 Combo 上
    Public Property MouseIsOn As Boolean
        Get
            Return True
        End Get
        Private Set(value As Boolean)
        End Set
    End Property

    '' Background colours of the selected item
    Public Property SelectedColor As Color
    Public Property SelectedColor2 As Color

#End Region

#Region " Methods "

    Private Sub DrawArrow(graphics As Graphics)


    End Sub

    ''' <summary>
    ''' 绘制文本
    ''' </summary>
    ''' <param name="graphics"></param>
    ''' <remarks></remarks>
    Private Sub DrawText(graphics As Graphics)

    End Sub

#End Region

#Region " Event Handling "
    ''' <summary>
    ''' 画 Item
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        ' Fills e.Bounds with e.BackColor, which reflects the selected or normal state of the item
        ' being drawn.
        e.DrawBackground()
        ' Index is -1 when the edit area is drawn with nothing selected, so only the background is
        ' painted then. GetItemText applies DisplayMember and formatting, so an item at index 2
        ' draws its display string rather than the object itself.
        If e.Index >= 0 Then e.Graphics.DrawString(GetItemText(Items(e.Index)), e.Font, textBrush, e.Bounds, strFormat)
    End Sub

    ''' <summary>
    ''' Drop List 关闭
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnDropDownClosed(e As EventArgs)
    End Sub

    ''' <summary>
    ''' 计算 Item 大小
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnMeasureItem(e As MeasureItemEventArgs)
    End Sub

    ''' <summary>
    ''' 鼠标进入
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnMouseEnter(e As EventArgs)
    End Sub

    ''' <summary>
    ''' 鼠标离开
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
    End Sub

    ''' <summary>
    ''' 绘制
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)

    End Sub

#End Region

End Class
