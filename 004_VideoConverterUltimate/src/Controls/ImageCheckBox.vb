' Extends ImageButton into a two-state toggle whose look follows a private checked flag. Each
' appearance getter asks the base class first, and picks a checked or unchecked Normal value only
' when the base yields Color.Empty or Nothing. Every change goes through SetChecked:
' OnCheckedChanging may veto it, the field is written, then OnCheckedChanged re-lays out the
' parent, repaints and optionally raises CheckedChanged. A click toggles the flag before the base
' click handling runs.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Runtime.CompilerServices
Imports CustTypes


Namespace Controls
    <DefaultEvent("CheckedChanged")>
    <DefaultProperty("Checked")>
    Public Class ImageCheckBox
        Inherits ImageButton

#Region "事件定义"

        Public Event CheckedChanged As EventHandler
        ''' <summary>
        ''' Raised before the flag changes, and only when the caller asked for events. A handler
        ''' that sets Handled to True cancels the change, and SetChecked then returns False.
        ''' </summary>
        Public Event CheckedChanging As HandledEventHandler

#End Region

#Region "属性定义"

#Region "Disable"

        ''' <summary>
        ''' Set to whether the last value assigned to DisableImageChecked was non-null. Clearing the
        ''' image resets it to False.
        ''' </summary>
        Private _customDisableImageChecked As Boolean
        Private _customBackgroundDisableImageChecked As Boolean
        Private _disableImageChecked As Image
        Private _disableBackgroundImageChecked As Image

#End Region

#Region "Hover"

        Private _tooltipText, _tooltipTextChecked As String

#End Region

#End Region

#Region "构造函数"

        Public Sub New()
            MyBase.New()

            InitializeComponent()
        End Sub

#End Region

#Region "方法"

        ''' <summary>
        ''' Always returns True. The matching DrawBackgroundDesignMode override below has an empty
        ''' body, so this class draws nothing of its own for the background in design mode.
        ''' </summary>
        Protected Overrides Function CanDrawBackgroundDesignMode() As Boolean
            Return True
        End Function

        Protected Overrides Sub DrawBackgroundDesignMode(g As Graphics, rect As RectangleF)
        End Sub

#Region "获取或设置"

        Protected Overrides Function GetBackColor() As Color
            ' A non-empty base colour always wins. The checked choice only applies when the base
            ' returns Color.Empty. For example, base Empty, Checked True and
            ' NormalBackColorChecked Red gives Red; a base result of Blue gives Blue whatever the
            ' state.
            If MyBase.GetBackColor() <> Color.Empty Then Return MyBase.GetBackColor()

            If Checked Then
                Return NormalBackColorChecked
            End If

            Return MyBase.NormalBackColor
        End Function

        Protected Overrides Function GetBackgroundImage() As Image
            ' Same precedence as GetBackColor. A non-null base image is used as is, and only
            ' Nothing from the base lets Checked choose between the two Normal background images.
            If Not MyBase.GetBackgroundImage() Is Nothing Then Return MyBase.GetBackgroundImage()

            If Checked Then Return NormalBackgroundImageChecked
            Return MyBase.NormalBackgroundImage
        End Function

        Protected Overrides Function GetBorderColor() As Color
            ' Base colour first. Color.Empty from the base falls through to the checked or
            ' unchecked Normal border colour.
            If MyBase.GetBorderColor() <> Color.Empty Then Return MyBase.GetBorderColor()

            If Checked Then Return NormalBorderColorChecked
            Return MyBase.NormalBorderColor
        End Function

        Protected Overrides Function GetForeColor() As Color
            ' Base colour first. Color.Empty falls through to the checked or unchecked Normal fore
            ' colour.
            If MyBase.GetForeColor() <> Color.Empty Then Return MyBase.GetForeColor()

            If Checked Then Return NormalForeColorChecked
            Return MyBase.NormalForeColor
        End Function

        Protected Overrides Function GetImage() As Image
            ' Base image first. Nothing falls through to NormalImageChecked or the base
            ' NormalImage, depending on Checked.
            If Not MyBase.GetImage() Is Nothing Then Return MyBase.GetImage()

            If Checked Then Return NormalImageChecked
            Return MyBase.NormalImage
        End Function

        Friend Overrides Function GetLayoutData(Optional text As String = Nothing) As Utils.LayoutData
            ' Mirror data is built when either mirror flag is set, and plain style data otherwise.
            ' The chosen data is then passed to the two-argument GetLayoutData overload, which
            ' produces the result.
            Dim styleData As Utils.StyleData = If(MirrorVertical OrElse MirrorHorizontal, CreateMirrorData(text), CreateStyleData(text))
            Return GetLayoutData(text, styleData)
        End Function

        Protected Overrides Function GetText() As String
            ' Only a Nothing base text lets TextChecked replace the unchecked NormalText, so an
            ' empty string from the base still takes precedence.
            If Not MyBase.GetText() Is Nothing Then Return MyBase.GetText()

            If Checked Then Return TextChecked
            Return MyBase.NormalText
        End Function

        Protected Overrides Function GetTooltipText() As String
            If Not MyBase.GetTooltipText() Is Nothing Then Return MyBase.GetTooltipText()
            If Checked Then
                ' The null-coalescing If turns a Nothing TooltipTextChecked into an empty string.
                ' This path therefore never returns Nothing once the base has returned Nothing.
                Return If(TooltipTextChecked, "")
            End If
            Return If(TooltipText, "")
        End Function

        Protected Overridable Sub OnCheckedChanged(raiseEvents As Boolean)
            ' Checked and unchecked states can supply different text and images, so the parent is
            ' asked to lay out again before this control repaints.
            If Parent IsNot Nothing Then Parent.PerformLayout()
            Invalidate()

            ' Layout and repaint happen on every applied change. Only the event is suppressed when
            ' raiseEvents is False.
            If raiseEvents Then RaiseEvent CheckedChanged(Me, EventArgs.Empty)
        End Sub

#End Region

#End Region

#Region "函数"

        ''' <summary>
        '''     选中状态改变中事件
        ''' </summary>
        ''' <param name="raiseEvents"></param>
        ''' <returns></returns>
        Protected Overridable Function OnCheckedChanging(raiseEvents As Boolean) As Boolean
            ' Without events nothing can veto, so the change is approved immediately.
            If Not raiseEvents Then Return True

            ' fire CheckChanging event
            Dim args As New HandledEventArgs
            RaiseEvent CheckedChanging(Me, args)
            ' HandledEventArgs starts with Handled False. Only a subscriber explicitly setting it
            ' blocks the change.
            If args.Handled Then Return False
            Return True
        End Function

        ''' <summary>
        '''     鼠标点击事件
        ''' </summary>
        ''' <param name="e"></param>
        Protected Overrides Sub OnClick(e As EventArgs)
            ' Checked is flipped before MyBase.OnClick, so Click subscribers already see the new
            ' value. The True argument means a click raises CheckedChanging and CheckedChanged,
            ' so it can be vetoed.
            SetChecked(Not Checked, True)
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub RefreshImages()
            MyBase.RefreshImages()
        End Sub

        ''' <summary>
        '''     设置选择
        ''' </summary>
        ''' <param name="value"></param>
        ''' <param name="raiseEvents"></param>
        ''' <returns></returns>
        <MethodImpl(MethodImplOptions.Synchronized)>
        Public Overridable Function SetChecked(value As Boolean, Optional raiseEvents As Boolean = True) As Boolean
            ' Setting the current value is a no-op reported as success. No events fire and no
            ' layout or repaint happens.
            If Checked = value Then Return True
            ' A veto returns before the field is written, so state and visuals stay unchanged.
            If Not OnCheckedChanging(raiseEvents) Then Return False

            ' The backing field is written directly rather than through the Checked setter, which
            ' itself calls SetChecked.
            _checked = value

            OnCheckedChanged(raiseEvents)

            Return True
        End Function

#End Region

#Region "字段"

        ''' <summary>
        ''' Sole storage of the checked state. It is read by Checked and by every Get override
        ''' above.
        ''' </summary>
        Private _checked As Boolean

#End Region

#Region "属性"

        <Category("Appearance")>
        <DefaultValue(False)>
        <RefreshProperties(RefreshProperties.All)>
        <Bindable(True, BindingDirection.TwoWay)>
        Public Overridable Shadows Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                ' Goes through SetChecked with events enabled and discards its result. If a
                ' CheckedChanging handler vetoes the assignment, the property simply keeps its old
                ' value with no error.
                SetChecked(value)
            End Set
        End Property

#Region "Disable"

        ''' <summary>
        '''     背景颜色，不可用
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property DisableBackColorChecked As Color

        ''' <summary>
        '''     背景图片，不可用
        ''' </summary>
        ''' <returns></returns>
        Public Property DisableBackgroundImageChecked As Image
            Get
                Return _disableBackgroundImageChecked
            End Get
            Set(value As Image)
                ' The flag tracks whether a background image is currently assigned. Assigning
                ' Nothing clears both the image and the flag.
                _customBackgroundDisableImageChecked = value IsNot Nothing
                _disableBackgroundImageChecked = value
            End Set
        End Property

        ''' <summary>
        '''     边框颜色，不可用
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property DisableBorderColorChecked As Color

        ''' <summary>
        '''     字体颜色，不可用
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property DisableForeColorChecked As Color

        ''' <summary>
        '''     图片，不可用
        ''' </summary>
        ''' <returns></returns>
        Public Property DisableImageChecked As Image
            Get
                Return _disableImageChecked
            End Get
            Set(value As Image)
                ' Same rule as the background image: the flag follows whether the new image is
                ' non-null.
                _customDisableImageChecked = value IsNot Nothing
                _disableImageChecked = value
            End Set
        End Property

#End Region

#Region "Down"

        ''' <summary>
        '''     背景颜色，按下后
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property DownBackColorChecked As Color

        ''' <summary>
        '''     背景图片，按下后
        ''' </summary>
        ''' <returns></returns>
        Public Property DownBackgroundImageChecked As Image

        ''' <summary>
        '''     边框颜色，按下后
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property DownBorderColorChecked As Color

        ''' <summary>
        '''     字体颜色，按下后
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property DownForeColorChecked As Color

        ''' <summary>
        '''     图片，按下后
        ''' </summary>
        ''' <returns></returns>
        Public Property DownImageChecked As Image

#End Region

#Region "Hover"

        ''' <summary>
        '''     背景颜色，悬停
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property HoverBackColorChecked As Color

        ''' <summary>
        '''     背景图片，悬停
        ''' </summary>
        ''' <returns></returns>
        Public Property HoverBackgroundImageChecked As Image

        ''' <summary>
        '''     边框颜色，悬停
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property HoverBorderColorChecked As Color

        ''' <summary>
        '''     字体颜色，悬停
        ''' </summary>
        ''' <returns></returns>
        <DefaultValue(GetType(Color), "")>
        Public Property HoverForeColorChecked As Color

        ''' <summary>
        '''     图片，悬停
        ''' </summary>
        ''' <returns></returns>
        Public Property HoverImageChecked As Image

#End Region

#Region "Normal"

        ''' <summary>
        '''     背景颜色，默认
        ''' </summary>
        <DefaultValue(GetType(Color), "")>
        Public Property NormalBackColorChecked As Color

        ''' <summary>
        '''     背景图片，默认
        ''' </summary>
        ''' <returns></returns>
        Public Property NormalBackgroundImageChecked As Image

        ''' <summary>
        '''     边框颜色，默认
        ''' </summary>
        <DefaultValue(GetType(Color), "")>
        Public Property NormalBorderColorChecked As Color

        ''' <summary>
        '''     字体颜色，默认
        ''' </summary>
        <DefaultValue(GetType(Color), "")>
        Public Property NormalForeColorChecked As Color

        ''' <summary>
        '''     图片，默认
        ''' </summary>
        ''' <returns></returns>
        Public Property NormalImageChecked As Image

        ''' <summary>
        ''' GetText returns this value while checked, and only when the base GetText returns
        ''' Nothing.
        ''' </summary>
        <Category("Appearance")>
        <DefaultValue(False)>
        <RefreshProperties(RefreshProperties.All)>
        <Bindable(True, BindingDirection.TwoWay)>
        Public Property TextChecked As String

#End Region

        Public Overrides Property TooltipText As String
            Get
                ' Plain storage for the unchecked tooltip. GetTooltipText converts a Nothing value
                ' here into an empty string.
                Return _tooltipText
            End Get
            Set(value As String)
                _tooltipText = value
            End Set
        End Property

        ''' <summary>
        '''     关联的复选框
        ''' </summary>
        Public Property RelatedCheckBoxes As ImageCheckBox()

        Public Property TooltipTextChecked As String
            Get
                ' Used by GetTooltipText only while Checked is True and the base tooltip lookup
                ' returns Nothing.
                Return _tooltipTextChecked
            End Get
            Set(value As String)
                _tooltipTextChecked = value
            End Set
        End Property

#End Region

    End Class

End Namespace
