' A menu item that swaps its text colour and image between normal, hover and disabled values on
' mouse enter, mouse leave and enable changes. The starting colours come from the Images defaults.
' Unless the current language type is ArbicLanguage, enabling sets RightToLeft to No and disabling
' sets it to Yes.
Imports System.Drawing

Public Class ToolStripMenuItemEx
    Inherits ToolStripMenuItem

    Private disabledForeColor As Color
    Private normalForeColor_ As Color
    Private hoverForeColor_ As Color
    Private disabledImage As Image
    Private normalImage_ As Image
    Private hoverlImage_ As Image

    ''' <summary>
    ''' This writes the base colour directly and leaves normalForeColor_ unchanged, so the next
    ''' mouse leave or enable change replaces it.
    ''' </summary>
    Public Shadows Property ForeColor As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(value As Color)
            MyBase.ForeColor = value
        End Set
    End Property

    Public Property HoverForeColor As Color
        Get
            Return Me.hoverForeColor_
        End Get
        Set(value As Color)
            Me.hoverForeColor_ = value
        End Set
    End Property

    ''' <summary>
    ''' Setting HoverImage or NormalImage does not change the shown Image until the next mouse
    ''' enter, mouse leave or enable change.
    ''' </summary>
    Public Property HoverImage As Image
        Set(value As Image)
            Me.hoverlImage_ = value
        End Set
        Get
            Return Me.hoverlImage_
        End Get
    End Property

    Public Property NormalForeColor As Color
        Get
            Return Me.normalForeColor_
        End Get
        Set(value As Color)
            Me.normalForeColor_ = value
        End Set
    End Property

    Public Property NormalImage As Image
        Set(value As Image)
            Me.normalImage_ = value
        End Set
        Get
            Return Me.normalImage_
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        'BUG:为了向ContextMenuStrip添加条目时，默认颜色时系统颜色而设定的颜色
        Me.normalForeColor_ = Images.DefaultMenuItemNormalForeColor
        Me.disabledForeColor = Images.DefaultMenuItemDisabledForeColor
        Me.hoverForeColor_ = Images.DefaultMenuItemHoverForeColor
        Me.BackColor = Images.DefaultMenuItemNormalBackColor
    End Sub

    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)

        '也就是说，只要首次设置的语言是阿拉伯语，程序运行过程中，切换到英文都不行了
        If LanguageManager.CurrentLanguageType <> LanguageManager.Languages.ArbicLanguage Then
            If MyBase.Enabled Then
                MyBase.RightToLeft = System.Windows.Forms.RightToLeft.No
            Else
                MyBase.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            End If
        End If

        If MyBase.Enabled Then
            MyBase.ForeColor = Me.normalForeColor_
            Me.Image = Me.normalImage_
        Else
            MyBase.ForeColor = Me.disabledForeColor
            Me.Image = Me.disabledImage
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        ' Hover colours and the hover image are applied whether or not the item is enabled.
        MyBase.ForeColor = Me.hoverForeColor_
        Me.Image = Me.hoverlImage_
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        MyBase.ForeColor = Me.normalForeColor_
        Me.Image = Me.normalImage_
    End Sub

    ''' <summary>
    ''' Like the image properties, this only stores the images and leaves Image unchanged for now.
    ''' </summary>
    Public Sub SetImages(normalImg As Image, hoverImg As Image)
        Me.normalImage_ = normalImg
        Me.hoverlImage_ = hoverImg
    End Sub
End Class
