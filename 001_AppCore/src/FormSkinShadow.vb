' Gives a form a FormSkinShadowEffect companion window, created the first time the form becomes
' visible outside design mode. The shadow is shown only in the Normal window state: when the form
' becomes visible, when it is activated and when it is resized. It takes TopMost from the form
' when shown and on deactivation, follows DisableUserClose, and closes with the form. The region
' is rebuilt with a fixed radius of 2 on creation, on resize and on RoundStyle change.
' SetComposited switches one extended-style bit on the live window.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports AppCore.SkinBase
Public Class FormSkinShadow
    Inherits FormSkinBase
#Region "字段"

    ''' <summary>
    ''' Nothing until the form first becomes visible, and reset to Nothing on close.
    ''' </summary>
    Private formShadow As FormSkinShadowEffect

    Private m_roundStyle As RoundStyle

    ''' <summary>
    ''' 获取或设置区域的圆弧位置
    ''' </summary>
    Protected Property RoundStyle As RoundStyle
        Get
            Return m_roundStyle
        End Get
        Set(value As RoundStyle)
            ' An unchanged value skips rebuilding the region.
            If m_roundStyle = value Then Return
            m_roundStyle = value
            UpdateRegion()
        End Set
    End Property

#End Region

#Region "方法"

    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The shadow is shown again each time the form is activated in the Normal window state.
    ''' </summary>
    Protected Overrides Sub OnActivated(e As EventArgs)
        MyBase.OnActivated(e)
        If formShadow IsNot Nothing AndAlso WindowState = FormWindowState.Normal Then
            formShadow.Show()
        End If
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)
        If formShadow IsNot Nothing Then
            formShadow.Close()
            formShadow = Nothing
        End If
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        UpdateRegion()
    End Sub

    Protected Overrides Sub OnDeactivate(e As EventArgs)
        MyBase.OnDeactivate(e)
        If formShadow IsNot Nothing Then
            ' Copies TopMost to the shadow again whenever the form loses activation.
            formShadow.TopMost = TopMost
        End If
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        UpdateRegion()
        If formShadow IsNot Nothing Then
            ' Hidden when the form is minimized or maximized.
            formShadow.Visible = (WindowState = FormWindowState.Normal)
        End If
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)

        ' The shadow is created, and shown in the Normal window state, before the base raises
        ' VisibleChanged.
        If Visible AndAlso Not DesignMode Then
            If formShadow Is Nothing Then
                formShadow = New FormSkinShadowEffect(Me) With {
                    .DisableUserClose = DisableUserClose
                }

                AddHandler EnableSafeCloseChanged,
                    Sub(sender, ee) formShadow.DisableUserClose = DisableUserClose
            End If

            ' TopMost is copied every time the form becomes visible, not only when the shadow is
            ' created.
            formShadow.TopMost = TopMost
            If WindowState = FormWindowState.Normal Then formShadow.Show()
        End If

        MyBase.OnVisibleChanged(e)
    End Sub

    Protected Sub SetComposited(composited As Boolean)
        ' Reads the current style from the live handle, sets or clears the one bit and writes it
        ' back. Other bits are kept, and unlike CreateParams this applies to a window that already
        ' exists.
        Dim exStyle = Win32.GetWindowLong(Handle, Win32.GWL_EXSTYLE)

        If composited Then
            exStyle = exStyle Or &H2000000
        Else
            exStyle = exStyle And Not &H2000000
        End If
        Win32.SetWindowLong(Handle, Win32.GWL_EXSTYLE, exStyle)
    End Sub

    ''' <summary>
    ''' 将窗体设置为圆角形状
    ''' </summary>
    Protected Overridable Sub UpdateRegion()
        ' The radius is fixed at 2 here. The method is Overridable, so a subclass can change the
        ' shape; it is called on creation, on resize and on RoundStyle change.
        Using path = GraphicsPathHelper.CreatePath(New Rectangle(Point.Empty, Size), 2, RoundStyle, True)
            Dim r = New Region(path)
            path.Widen(Pens.White)
            r.Union(path)
            Region = r
        End Using
    End Sub

#End Region

End Class
