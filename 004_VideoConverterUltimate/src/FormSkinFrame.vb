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
            Return Nothing
        End Get
    End Property

    Protected Shared ReadOnly Property IconSize As Size
        Get
            Return Nothing
        End Get
    End Property

    Protected Property MouseDownBtnClose As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Protected Property MouseDownBtnMax As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Protected Property MouseDownBtnMin As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Protected Property MouseHoverBtnClose As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Protected Property MouseHoverBtnMax As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Protected Property MouseHoverBtnMin As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    Public Property TitleAlign As TextAlign
        Get
            Return Nothing
        End Get
        Set(ByVal value As TextAlign)
        End Set
    End Property

    Protected Overridable ReadOnly Property TitleFont As Font
        Get
            Return Nothing
        End Get
    End Property


    Protected ReadOnly Property TitleTextFormat As StringFormat
        Get
            Return Nothing
        End Get
    End Property


    Protected Overridable ReadOnly Property WindowMovingRegion As Region
        Get
            Return Nothing
        End Get
    End Property

    Protected Overridable ReadOnly Property WinHeaderBrush As Brush
        Get
            Return Nothing
        End Get
    End Property

    Protected Overridable ReadOnly Property WinTitleBrush As Brush
        Get
            Return Nothing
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

    Protected Overridable Sub DrawButtons(ByVal graphics As Graphics)

    End Sub


    Protected Overridable Function GetCloseButtonRect() As Rectangle

        Return Nothing
    End Function


    Protected Overridable Function GetIconRect() As Rectangle

        Return Nothing
    End Function


    Protected Overridable Function GetMaxButtonRect() As Rectangle

        Return Nothing
    End Function


    Protected Overridable Function GetMinButtonRect() As Rectangle

        Return Nothing
    End Function


    Protected Overridable Function GetTitleRect() As Rectangle

        Return Nothing
    End Function

    Private Shared Function HIWORD(ByVal value As Int32) As Int32

        Return 0
    End Function

    Private Shared Function LOWORD(ByVal value As Int32) As Int32

        Return 0
    End Function


    Protected Overrides Sub OnActivated(ByVal e As EventArgs)

    End Sub

    Protected Overridable Sub OnCloseButtonClicked()

    End Sub

    Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)

    End Sub


    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)

    End Sub


    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)

    End Sub


    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)

    End Sub


    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)

    End Sub


    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)

    End Sub


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)


    End Sub


    Protected Overrides Sub OnResize(ByVal e As EventArgs)

    End Sub


    Protected Overrides Sub OnShown(ByVal e As EventArgs)

    End Sub


    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)

    End Sub


    Protected Overrides Sub UpdateRegion()
    End Sub

    Private Function WmNcHitTest(ByRef m As Message) As Boolean

        Return True
    End Function
    ''' <summary>
    ''' override win32 message
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
    End Sub

#End Region
#End Region
End Class
