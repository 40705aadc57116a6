' A borderless form, meant to draw a shadow for a parent control, that sits on screen as a layered
' tool window and lets mouse input pass through it. The constructor stores the parent and sets
' defaults, and OnLoad subscribes to the parent's events and then calls Refresh. Refresh runs the
' base redraw and then RePaint. A parent size change goes through EndRePaint_Lazy, which blocks
' nested entry and calls EndRePaint; EndRePaint repaints only after BeginRePaint has set the
' pending flag. Property changes are announced through PropertyChanged, either by name or by a
' lambda.
Option Explicit On

Imports System.Reflection
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports Apowersoft.Infrastructure.NativeMethod
Imports Apowersoft.Infrastructure.Extension
Imports System.Timers
Imports CustTypes

Public Class ShadowWindow
    Implements INotifyPropertyChanged

#Region " Fields "
    ''' <summary>
    ''' Holds the non-public instance property Active of Form, looked up once by reflection in the
    ''' shared constructor; it is Nothing if Form has no such property.
    ''' </summary>
    Private Shared ReadOnly PtrActive As PropertyInfo
    ''' <summary>
    ''' 用于重新渲染完成的延时定时器
    ''' </summary>
    Private _timer As System.Timers.Timer
    ''' <summary>
    ''' 原始大小，不会随着控件变化而变化，用于判断如何改变大小
    ''' </summary>
    Private _originalSize, _sourceOriginalSize As Size
    ''' <summary>
    ''' 判断是否需要调用<see cref="PerformPaint"/>方法重新渲染
    ''' </summary>
    ''' <remarks>用于判断状态，大小和透明值变化时，调用RePaint，从而提升负责度和速度</remarks>
    Private _rePaint, _rePainting As Boolean
#End Region

#Region "Properties"
    ''' <summary>
    ''' 用于指示是否允许父窗口显示Shadow，如果为false则不显示
    ''' </summary>
    Public Property Active As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' 是否需要平滑
    ''' </summary>
    Public Property AntiAlias As Boolean

#Region "Computed"

    ''' <summary>
    ''' 获取圆角的内部尺寸
    ''' </summary>
    Private ReadOnly Property ArcRadiusInner As ArcRadiusF
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' 获取圆角的外部尺寸
    ''' </summary>
    Private ReadOnly Property ArcRadiusOuter As ArcRadiusF
        Get
            Return Nothing
        End Get
    End Property

#End Region

    ''' <summary>
    ''' 四周的宽度
    ''' </summary>
    Private Property BlackSides As Size

    ''' <summary>
    ''' 获取或者设置圆角
    ''' </summary>
    Public Property CornerRadius As ArcRadiusF

    ''' <summary>
    ''' 获取或者设置对圆角的影响
    ''' </summary>
    Public Property CornerRadiusAdjust As ArcRadiusF

    ''' <summary>
    ''' 仅设置调整因子
    ''' </summary>
    Public Property CornerRadiusFactor As Single

    ''' <summary>
    ''' Outside design mode the layered style allows per-pixel alpha, the tool-window style keeps
    ''' the form out of Alt+Tab, and clearing WS_EX_APPWINDOW stops a taskbar button from being
    ''' forced. In design mode the styles are left unchanged, so the designer shows an ordinary
    ''' form.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            If Not DesignMode Then
                cp.ExStyle = (cp.ExStyle Or Win32.WS_EX_LAYERED Or Win32.WS_EX_TOOLWINDOW) And Not Win32.WS_EX_APPWINDOW
            End If
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' 记录初始大小
    ''' </summary>
    Protected Property OriginalSize As Size
        Get
            Return _originalSize
        End Get
        Set(value As Size)
            _originalSize = value
        End Set
    End Property

    ''' <summary>
    ''' 和当前控件相关联的父亲或祖先窗体
    ''' </summary>
    Public Property ParentControl As Control

    ''' <summary>
    ''' 源控件的尺寸
    ''' </summary>
    Public Property SourceOriginalSize() As Size
        Get
            Return _sourceOriginalSize
        End Get
        Set(ByVal value As Size)
            _sourceOriginalSize = value
        End Set
    End Property


    ''' <summary>
    ''' Set once for the whole process by the shared constructor, before any instance exists.
    ''' </summary>
    Public Shared Property SupportsLayered As Boolean

    ''' <summary>
    ''' Shadow width in pixels; the constructor sets it to 8.
    ''' </summary>
    Public Property Thickness As Integer

#End Region

#Region "Public Events"

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#End Region


    Shared Sub New()
        PtrActive = GetType(Form).GetProperty("Active", BindingFlags.Instance Or BindingFlags.NonPublic)

        ' GetVersionPresent returns Nothing when the OS lacks the feature, so this is True only
        ' where layered windows are available.
        SupportsLayered = OSFeature.Feature.GetVersionPresent(OSFeature.LayeredWindows) IsNot Nothing
    End Sub


    ''' <summary>
    ''' The parent is only stored here; its events are not wired until OnLoad runs.
    ''' </summary>
    Public Sub New(parentControl As Control)
        MyBase.New()
        Me.ParentControl = parentControl
        Active = True
        Thickness = 8
        BackColor = Color.Black
        CornerRadius = _CornerRadius
        AntiAlias = True
        ShowInTaskbar = False
        ' Manual placement keeps Windows from choosing a position, so Location is left to code.
        StartPosition = FormStartPosition.Manual

        Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    ''' <summary>
    ''' Marks a repaint as pending so that the next EndRePaint call performs it.
    ''' </summary>
    Public Sub BeginRePaint()
        Me._rePaint = True
    End Sub

#Region "Override Methods"

    ''' <summary>
    ''' 停止重新渲染
    ''' </summary>
    Public Sub EndRePaint()
        If Me._rePaint Then
            Me.RePaint()
        End If
    End Sub

    ''' <summary>
    ''' 加载事件
    ''' </summary>
    Private Sub OnLoad()
        ' ParentControl must be non-null and must sit inside a form; otherwise FindForm returns
        ' Nothing and the FormClosed subscription throws a NullReferenceException.
        AddHandler ParentControl.SizeChanged, AddressOf ParentControl_SizeChanged

        AddHandler ParentControl.VisibleChanged, AddressOf ParentControl_VisibleChanged
        AddHandler ParentControl.Layout, AddressOf ParentControl_Layout
        AddHandler ParentControl.BackColorChanged, AddressOf ParentControl_BackColorChanged
        AddHandler ParentControl.FindForm().FormClosed, AddressOf ParentControl_FormClosed
        Refresh()
    End Sub

    ''' <summary>
    ''' Takes a lambda such as () =&gt; Thickness instead of a literal name and passes the resolved
    ''' name to the string overload, so both overloads raise the same event.
    ''' </summary>
    Protected Sub OnPropertyChanged(Of T)(propertyExpression As Expression(Of Func(Of T)))
        OnPropertyChanged(GetName(propertyExpression))
    End Sub

    ''' <summary>
    ''' 设置属性触发事件
    ''' </summary>
    ''' <param name="propertyName"></param>
    Protected Sub OnPropertyChanged(propertyName As String)
        ' When no handler is attached, RaiseEvent does nothing.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' 执行渲染
    ''' </summary>
    ''' <param name="g">画布</param>
    ''' <param name="rcOuter">外部尺寸</param>
    ''' <param name="rcInner">内部尺寸</param>
    ''' <param name="scaleX">水平缩放比例</param>
    ''' <param name="scaleY">垂直缩放比例</param>
    Protected Overridable Sub PerformPaint(g As Graphics, rcOuter As RectangleF, rcInner As RectangleF, Optional ByVal scaleX As Single = 1.0F, Optional ByVal scaleY As Single = 1.0F)
        If AntiAlias Then
            g.SmoothingMode = SmoothingMode.HighQuality
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
        End If
    End Sub

    ''' <summary>
    ''' The base Refresh invalidates and redraws the form at once, and the custom repaint follows
    ''' after that.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        RePaint()
    End Sub

    ''' <summary>
    ''' 重新渲染
    ''' </summary>
    Protected Sub RePaint()
        Me.Active = True
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case Win32.WM_NCHITTEST

                ' -1 is HTTRANSPARENT, so Windows treats the window as see-through for hit testing
                ' and sends clicks to the window beneath in the same thread.
                m.Result = New IntPtr(-1)
                Exit Select
            Case Else
                MyBase.WndProc(m)
                Exit Select
        End Select
    End Sub


#End Region

#Region "Events"

    ''' <summary>
    ''' 大小改变，计算源控件和图片控件的大小
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="args"></param>
    Private Sub ParentControl_SizeChanged(sender As Object, args As EventArgs)

        ' The timer handler is called directly with Nothing for its elapsed arguments, so each
        ' size change repaints at once instead of after a delay.
        EndRePaint_Lazy(sender, Nothing)
    End Sub

    Private Sub ParentControl_VisibleChanged(sender As Object, args As EventArgs)
    End Sub

    Private Sub ParentControl_Layout(sender As Object, args As EventArgs)
    End Sub

    Private Sub ParentControl_BackColorChanged(sender As Object, args As EventArgs)
    End Sub

    Private Sub ParentControl_FormClosed(sender As Object, args As FormClosedEventArgs)
    End Sub

    ''' <summary>
    ''' Timer延时函数结束；仅允许重新渲染一次
    ''' </summary>
    ''' <param name="o"></param>
    ''' <param name="eventArgs"></param>
    Private Sub EndRePaint_Lazy(o As Object, eventArgs As ElapsedEventArgs)
        ' A re-entrant call that arrives while EndRePaint is still running, for example a size
        ' change raised during the repaint, returns here, so only one repaint runs at a time.
        If Me._rePainting Then Exit Sub
        Me._rePainting = True
        EndRePaint()
        Me._rePainting = False
    End Sub


    Private Sub CopyVisibleChanged(sender As Object, args As EventArgs)
        ' Mirrors the parent's visibility, so hiding the parent also hides its shadow.
        Me.Visible = Me.ParentControl.Visible
    End Sub

    Private Sub ParentControl_StyleChanged(sender As Object, args As EventArgs)
    End Sub

#End Region


End Class
