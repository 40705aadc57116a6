' Shows a form without going through Form.Show, paired with a FormSkinNoActiveShadowEffect window
' that draws its shadow. The shadow window is created on the first ShowNoActive outside the
' designer and kept in step from here: resizing shows it only in the Normal state, closing closes
' it, and RequireShadowMargin passes margin requests to it. The form's region is rebuilt from
' Radius and RoundStyle when the control is created, when it is resized and when RoundStyle
' changes. Show and setting Visible to True both need an Owner. ShowAt stores a reference point
' that UpdateLocation turns into a location, using the form size and the shadow padding.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports AppCore.SkinBase

Public Class FormSkinNoActiveShadow
    Inherits FormSkinBase

    ''' <summary>
    ''' Nothing until the first ShowNoActive outside the designer, and set back to Nothing on close,
    ''' so every use checks for it first.
    ''' </summary>
    Private formShadow As FormSkinNoActiveShadowEffect
#Region "字段"
    ''' <summary>
    ''' 获取或设置阴影的圆弧度
    ''' </summary>
    Protected Property Radius As Integer

    Private m_roundStyle As RoundStyle

    ''' <summary>
    ''' 获取或设置区域的圆弧位置
    ''' </summary>
    Protected Property RoundStyle As RoundStyle
        Get
            Return m_roundStyle
        End Get
        Set(value As RoundStyle)
            ' Returns early so an unchanged value does not rebuild the region.
            If m_roundStyle = value Then Return
            m_roundStyle = value
            UpdateRegion()
        End Set
    End Property

#End Region

#Region "属性和索引器"

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Replaces the base extended style with a fixed value instead of combining it with the
            ' bits from MyBase.CreateParams.
            cp.ExStyle = &H8000088
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Shadows, so only calls made through a FormSkinNoActiveShadow reference reach this. Hiding
    ''' goes straight to the base; showing goes through ShowNoActive with the current Owner.
    ''' </summary>
    Public Shadows Property Visible As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(value As Boolean)
            If Not value Then
                MyBase.Visible = value
            Else
                If Owner Is Nothing Then
                    Throw New InvalidOperationException("Must specify an owner before making a ""NoActiveFormBase"" visible.")
                End If
                ShowNoActive(Owner)
            End If
        End Set
    End Property

#Region "位置定位"

    ''' <summary>
    ''' 获取或设置坐标参考点值
    ''' </summary>
    Protected Property LocRefer As LocationReference

    ''' <summary>
    ''' 获取或设置坐标值
    ''' </summary>
    Protected Property LocValue As Point

#End Region

#End Region

#Region "方法"

    ''' <summary>
    ''' Chooses which point of the form plus its shadow padding LocValue marks in UpdateLocation.
    ''' </summary>
    Public Enum LocationReference
        TopLeft
        TopCenter
        BottomCenter
        BottomRight
    End Enum

    Public Sub New()
        InitializeComponent()
        Radius = 4
    End Sub

    ''' <summary>
    ''' Builds the shadow window once. The guard makes repeat calls do nothing, so the
    ''' EnableSafeCloseChanged handler is added only once per shadow. OnCreatingShadow runs after
    ''' formShadow is set, so RequireShadowMargin called from it takes effect.
    ''' </summary>
    Private Sub InitShadow()
        If DesignMode OrElse formShadow IsNot Nothing Then
            Return
        End If
        formShadow = New FormSkinNoActiveShadowEffect(Me) With {
            .DisableUserClose = DisableUserClose
        }

        AddHandler EnableSafeCloseChanged,
            Sub(sender, e) formShadow.DisableUserClose = DisableUserClose
        OnCreatingShadow()
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)
        ' Closes the shadow window and drops it, so a later ShowNoActive builds a new one.
        If formShadow IsNot Nothing Then
            formShadow.Close()
            formShadow = Nothing
        End If
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' The region depends on Size, so it is built once the control exists.
        UpdateRegion()
    End Sub

    ''' <summary>
    ''' 当构建阴影时触发。通常在此函数内调用RequireShadowMargin。
    ''' </summary>
    Protected Overridable Sub OnCreatingShadow()
    End Sub

    ''' <summary>
    ''' 阴影的绘制。
    ''' </summary>
    ''' <param name="graphics"></param>
    ''' <param name="bounds"></param>
    Public Overridable Sub OnPaintShadow(graphics As Graphics, bounds As Rectangle)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        UpdateRegion()
        If formShadow IsNot Nothing Then
            ' Hides the shadow when the form is minimized or maximized and shows it again in
            ' Normal.
            formShadow.Visible = (WindowState = FormWindowState.Normal)
        End If
    End Sub


    ''' <summary>
    ''' 当启用阴影时，请求空间立即计算所需要的区域。
    ''' </summary>
    Protected Sub RequireShadowMargin(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
        ' Before InitShadow has run this request is dropped, which is why it belongs in
        ' OnCreatingShadow.
        If formShadow IsNot Nothing Then
            formShadow.RequireMargin(left, top, right, bottom)
        End If
    End Sub

    Protected Sub SetAutoClose()
        ' Registers an application-wide message filter built around this form. Each call adds
        ' another filter.
        Application.AddMessageFilter(New PopupWindowHelperMessageFilter(Me))
    End Sub

    ''' <summary>
    ''' 将窗体设置为圆角形状
    ''' </summary>
    Private Sub UpdateRegion()
        ' The region is the rounded path plus that path widened by a one-pixel white pen, so the
        ' outline pixels on the edge stay inside the window instead of being clipped.
        Using path As GraphicsPath = GraphicsPathHelper.CreatePath(New Rectangle(Point.Empty, Size), Radius, RoundStyle, True)
            Dim r As New Region(path)
            path.Widen(Pens.White)
            r.Union(path)
            Region = r
        End Using
    End Sub

    Public Shadows Sub Show()
        ' Passes the existing Owner on, because ShowNoActive replaces Owner with its argument.
        If Owner Is Nothing Then
            Throw New InvalidOperationException("Must specify an owner to show an ""NoActiveFormBase"".")
        End If
        ShowNoActive(Owner)
    End Sub

    ''' <summary>
    ''' On the first show the shadow does not exist yet, so this UpdateLocation uses no padding.
    ''' ShowNoActive then creates the shadow and recomputes the location with the padding included.
    ''' </summary>
    Public Sub ShowAt(refer As LocationReference, val As Point, owner As Form)
        LocRefer = refer
        LocValue = val
        UpdateLocation()
        ShowNoActive(owner)
    End Sub

    Public Sub ShowNoActive(Optional owner As Form = Nothing)
        ' Owner is replaced on every call, so calling ShowNoActive() with no argument clears it.
        Me.Owner = owner
        ' Shows through Win32.ShowWindow with a fixed show command rather than through Form.Show.
        Win32.ShowWindow(Handle, 4)
        ' The location is recomputed right after the shadow is built because the offsets now
        ' include its padding.
        If formShadow Is Nothing AndAlso Not InDesigner Then
            InitShadow()
            UpdateLocation()
        End If
        If formShadow IsNot Nothing Then
            ' Later calls only show the existing shadow window again.
            formShadow.ShowNoActive()
        End If
    End Sub

    ''' <summary>
    ''' Places the form from LocValue. Example: shadow 8 on each side, no extra margin, LocValue
    ''' (200,100), size 120x80. TopCenter gives (140,108), BottomCenter gives (140,12) and
    ''' BottomRight gives (72,12). TopLeft goes to Case Else and uses LocValue as is.
    ''' </summary>
    Protected Sub UpdateLocation()
        Select Case LocRefer
            Case LocationReference.TopCenter
                Dim offset As Integer
                If formShadow IsNot Nothing Then
                    offset = formShadow.ExtraMargin.Top + formShadow.ShadowSize.Top
                Else
                    offset = 0
                End If
                ' The form is pushed down by the top padding, so the shadow's top edge, not the
                ' form's, sits at LocValue.Y.
                Location = New Point(LocValue.X - Me.Width \ 2, LocValue.Y + offset)
            Case LocationReference.BottomCenter
                Dim offset As Integer
                If formShadow IsNot Nothing Then
                    offset = formShadow.ExtraMargin.Bottom + formShadow.ShadowSize.Bottom + Me.Height
                Else
                    offset = Me.Height
                End If
                ' Lifts the form by its height plus the bottom padding, so the shadow's bottom
                ' edge sits at LocValue.Y.
                Location = New Point(LocValue.X - Me.Width \ 2, LocValue.Y - offset)
            Case LocationReference.BottomRight
                Dim extra_x As Integer
                Dim extra_y As Integer
                If formShadow IsNot Nothing Then
                    ' Uses only the right side of both paddings.
                    extra_x = formShadow.ExtraMargin.Right + formShadow.ShadowSize.Right + Me.Width
                Else
                    extra_x = Me.Width
                End If
                If formShadow IsNot Nothing Then
                    extra_y = formShadow.ExtraMargin.Bottom + formShadow.ShadowSize.Bottom + Me.Height
                Else
                    extra_y = Me.Height
                End If
                ' The bottom-right corner of the shadow area lands on LocValue.
                Location = New Point(LocValue.X - extra_x, LocValue.Y - extra_y)
            Case Else
                ' TopLeft and any other value put the form's own corner at LocValue, ignoring
                ' shadow padding.
                Location = LocValue
        End Select
    End Sub

#End Region

End Class
