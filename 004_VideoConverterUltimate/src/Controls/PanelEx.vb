Imports System.ComponentModel
Imports System.Windows.Forms
Imports CustTypes

Namespace Controls
Partial Public Class PanelEx
    Inherits Panel

#Region "控件样式"

    ''' <summary>
    ''' 获取或设置控件的背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Appearance"), [Bindable](True), DefaultValue(GetType(Color), "Transparent")>
    Public Shadows Property BackColor As Color

    ''' <summary>
    ''' 获取或设置控件边框颜色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <[Bindable](True), DefaultValue(GetType(Color), ""), Category("Appearance")>
    Public Property BorderColor As Color

    ''' <summary>
    ''' 获取或设置控件的边界显示方位
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BorderSides As AnchorStyles

    ''' <summary>
    ''' 获取或设置边框的厚度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <[Bindable](True), DefaultValue(0), Category("Appearance")>
    Public Property BorderThickness As Integer

    ''' <summary>
    ''' 获取或设置控件各角的曲率半径
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Appearance"), [Bindable](True), DefaultValue(GetType(ArcRadiusF), "0,0,0,0")>
    Public Property CornerRadius As ArcRadiusF

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            If ExStyleTransparent Then cp.ExStyle = cp.ExStyle Or &H20
            Return cp
        End Get
    End Property

    Public Property CursorDefault As Cursor

    Protected Overrides ReadOnly Property DefaultCursor() As Cursor
        Get
            ' CursorDefault is used as the default cursor; while it is Nothing the base default is.
            Return If(CursorDefault, MyBase.DefaultCursor)
        End Get
    End Property

    ''' <summary>
    ''' 设置是否为扩展样式透明
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>设置是否为扩展样式透明</remarks>
    Public Property ExStyleTransparent As Boolean

    ''' <summary>
    ''' 获取或设置一个值，当控件获得焦点时是否自动滚动到控件上
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Behavior"), DefaultValue(False)>
    Public Property NoScrollToControl As Boolean

    ''' <summary>
    ''' 获取或设置控件是否显示焦点
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            ' Always True, so focus cues are shown whether or not the last input came from the
            ' keyboard.
            Return True
        End Get
    End Property

#End Region

#Region "构造函数"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "控件操作"

    ''' <summary>
    ''' 重绘面板阴影
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    End Sub

    Public Shadows Sub PerformClick()

    End Sub

    ''' <summary>
    ''' The position returned here is where the panel scrolls when a child control is activated.
    ''' </summary>
    Protected Overrides Function ScrollToControl(ByVal activeControl As Control) As Point
        ' Returning the current AutoScrollPosition leaves the scroll offset where it is, so a
        ' child that gains focus does not pull the panel to itself.
        If NoScrollToControl Then Return AutoScrollPosition
        ' With NoScrollToControl left False, the normal panel scrolling is kept.
        Return MyBase.ScrollToControl(activeControl)
    End Function

    ''' <summary>
    ''' 控件的消息
    ''' </summary>
    ''' <param name="m">The Windows <see cref="Message" /> to process.</param>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
    End Sub

#End Region
End Class
End Namespace
