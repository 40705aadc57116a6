' A generic, custom-drawn combo box built on a UserControl. When the control is created, it fills
' itself with a rounded image button that shows the selected item's text and an arrow. Inside that
' button sits a borderless text box, which is visible only in DropDown style. Every style property
' raises PropertyChanged by name, and the data bindings made in OnCreateControl carry those values
' into the button and text box, so later changes still reach them. Each press on the button builds
' a new list box inside a popup from a copy of Items. The user's pick flows back through
' SelectedItem, which rewrites Text and raises SelectedItemChanged and then SelectedIndexChanged.
' DroppedDown and the button's Tag track the open popup so it can be closed again.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports System.Runtime.CompilerServices
Imports CustTypes
Imports PublicUntility.Extension
Imports Controls.GPopup

Namespace Controls.GControl
Public Class GComboBox(Of TItem)
    Inherits UserControl
    Implements INotifyPropertyChanged

#Region "Private Member"

    ''' <summary>
    ''' Owns the tooltip and every popup this control creates; Dispose releases them all together.
    ''' </summary>
    Private ReadOnly _components As IContainer = New Container
    ''' <summary>
    ''' Shows the full, unshortened text of the selected item while the button shows a text cut to
    ''' fit; ShowAlways lets it appear even when the form is not active.
    ''' </summary>
    Private ReadOnly _tips As New ToolTip(_components) With {.ShowAlways = True}

#End Region
#Region "Public Property"

#Region "Hide Border"

    ''' <summary>
    ''' Like the other style properties, the setter has no equality check. It stores the value and
    ''' raises PropertyChanged even when the value is unchanged, and the bindings made in
    ''' OnCreateControl react to that event to copy the value into the button.
    ''' </summary>
    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            OnPropertyChanged(Function() BorderColor)
        End Set
    End Property

    Private _borderColor As Color

    Public Property BorderSides As AnchorStyles
        Get
            Return _borderSides
        End Get
        Set(value As AnchorStyles)
            _borderSides = value
            OnPropertyChanged(Function() BorderSides)
        End Set
    End Property

    Private _borderSides As AnchorStyles

#End Region
    Public Property ArrowImage As Image
        Get
            Return _arrowImage
        End Get
        Set(value As Image)
            _arrowImage = value
            OnPropertyChanged(Function() ArrowImage)
        End Set
    End Property

    Private _arrowImage As Image

    ''' <summary>
    ''' Stays Nothing until OnCreateControl runs. GetPreferredSize checks for that, while BindText,
    ''' OnTextBoxEnter and OnPopupClosing assume it already exists.
    ''' </summary>
    Protected Property BtnBackground As GImageButtonRound

    ''' <summary>
    ''' 关闭下拉列表，当item被双击时
    ''' </summary>
    Public Property CloseOnDoubleClick As Boolean

    Public Property CornerRadius As ArcRadiusF
        Get
            Return _cornerRadius
        End Get
        Set(value As ArcRadiusF)
            _cornerRadius = value
            OnPropertyChanged(Function() CornerRadius)
        End Set
    End Property

    Private _cornerRadius As ArcRadiusF

    ''' <summary>
    ''' The DropDown-suffixed properties style the popup list rather than the button. They are
    ''' copied into a new list box each time it opens, not bound, so a change made while the list is
    ''' open shows only on the next opening.
    ''' </summary>
    Public Property CornerRadiusDropDown As ArcRadiusF
        Get
            Return _cornerRadiusDropDown
        End Get
        Set(value As ArcRadiusF)
            _cornerRadiusDropDown = value
            OnPropertyChanged(Function() CornerRadiusDropDown)
        End Set
    End Property

    Private _cornerRadiusDropDown As ArcRadiusF

    ''' <summary>
    ''' Starting size of 100 by 26 pixels.
    ''' </summary>
    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(100, 26)
        End Get
    End Property

    Public Property DisableBackColor As Color
        Get
            Return _disableBackColor
        End Get
        Set(value As Color)
            _disableBackColor = value
            OnPropertyChanged(Function() DisableBackColor)
        End Set
    End Property

    Private _disableBackColor As Color

    Public Property DisableBorderColor As Color
        Get
            Return _disableBorderColor
        End Get
        Set(value As Color)
            _disableBorderColor = value
            OnPropertyChanged(Function() DisableBorderColor)
        End Set
    End Property

    Private _disableBorderColor As Color

    Public Event DisabledChanged As EventHandler

    ''' <summary>
    ''' Independent of Enabled: the control stays enabled, but its mouse overrides and WndProc
    ''' ignore input while this is True.
    ''' </summary>
    Public Property Disabled As Boolean
        Get
            Return _disabled
        End Get
        Set(value As Boolean)
            ' The button's Disabled binding writes its value back here; Mono's Binding has no
            ' re-entry guard, so an unchanged value must stop here or the two setters recurse.
            If _disabled = value Then Exit Property
            _disabled = value

            ' Window work runs only with a live handle; before creation, OnCreateControl copies
            ' the value into the button instead.
            If IsHandleCreated AndAlso Not Disposing AndAlso Not IsDisposed Then
                ' On disabling, a synthetic mouse up and leave go straight to the base handlers.
                ' The overrides would drop them, because _disabled is already True at this point.
                ' Without them, a pressed or hovered look could stay stuck.
                If value Then
                    Dim current As Point = MousePosition
                    MyBase.OnMouseUp(New MouseEventArgs(MouseButtons, 1, current.X, current.Y, 0))
                    MyBase.OnMouseLeave(New MouseEventArgs(MouseButtons, 1, current.X, current.Y, 0))
                End If

                ' ForeColor switches only once NormalForeColor is set. An empty DisableForeColor
                ' falls back to NormalForeColor, so disabling with no disabled color keeps the
                ' normal text color.
                If Not NormalForeColor.IsEmpty Then
                    ForeColor = If(Disabled AndAlso Not DisableForeColor.IsEmpty, DisableForeColor, NormalForeColor)
                End If

                ' Repaints at once rather than waiting for the next paint message.
                Refresh()
            End If

            ' PropertyChanged drives the button's Disabled binding. DisabledChanged is raised
            ' after it, on every change.
            OnPropertyChanged(Function() Disabled)
            RaiseEvent DisabledChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Private _disabled As Boolean

    Public Property DisableForeColor As Color
        Get
            Return _disableForeColor
        End Get
        Set(value As Color)
            _disableForeColor = value
            OnPropertyChanged(Function() DisableForeColor)
        End Set
    End Property

    Private _disableForeColor As Color

    Public Property DisableImage As Image
        Get
            Return _disableImage
        End Get
        Set(value As Image)
            _disableImage = value
            OnPropertyChanged(Function() DisableImage)
        End Set
    End Property

    Private _disableImage As Image

    Public Property DownBackColor As Color
        Get
            Return _downBackColor
        End Get
        Set(value As Color)
            _downBackColor = value
            OnPropertyChanged(Function() DownBackColor)
        End Set
    End Property

    Private _downBackColor As Color

    Public Property DownBackColorDropDown As Color
        Get
            Return _downBackColorDropDown
        End Get
        Set(value As Color)
            _downBackColorDropDown = value
            OnPropertyChanged(Function() DownBackColorDropDown)
        End Set
    End Property

    Private _downBackColorDropDown As Color

    Public Property DownBorderColor As Color
        Get
            Return _downBorderColor
        End Get
        Set(value As Color)
            _downBorderColor = value
            OnPropertyChanged(Function() DownBorderColor)
        End Set
    End Property

    Private _downBorderColor As Color

    Public Property DownBorderColorDropDown As Color
        Get
            Return _downBorderColorDropDown
        End Get
        Set(value As Color)
            _downBorderColorDropDown = value
            OnPropertyChanged(Function() DownBorderColorDropDown)
        End Set
    End Property

    Private _downBorderColorDropDown As Color

    Public Property DownForeColor As Color
        Get
            Return _downForeColor
        End Get
        Set(value As Color)
            _downForeColor = value
            OnPropertyChanged(Function() DownForeColor)
        End Set
    End Property

    Private _downForeColor As Color

    Public Property DownForeColorDropDown As Color
        Get
            Return _downForeColorDropDown
        End Get
        Set(value As Color)
            _downForeColorDropDown = value
            OnPropertyChanged(Function() DownForeColorDropDown)
        End Set
    End Property

    Private _downForeColorDropDown As Color

    Public Property DownImage As Image
        Get
            Return _downImage
        End Get
        Set(value As Image)
            _downImage = value
            OnPropertyChanged(Function() DownImage)
        End Set
    End Property

    Private _downImage As Image

    ''' <summary>
    ''' 获取或设置一个值，该值指定组合框样式。
    ''' </summary>
    Public Property DropDownStyle As ComboBoxStyle
        Get
            Return _comboxStyle
        End Get
        Set(value As ComboBoxStyle)
            ' Simple is rejected before storing, so the previous style stays in force after the
            ' exception.
            If value = ComboBoxStyle.Simple Then
                Throw New NotSupportedException("Simple not supported")
            End If
            _comboxStyle = value
            OnPropertyChanged(Function() DropDownStyle)
        End Set
    End Property

    Private _comboxStyle As ComboBoxStyle


    ''' <summary>
    ''' Set only by the popup's Opened and Closed handlers. The equality guard means only a real
    ''' change invalidates and notifies.
    ''' </summary>
    Public Property DroppedDown As Boolean
        Get
            Return _dropdownValue
        End Get
        Protected Set(value As Boolean)
            If _dropdownValue = value Then Exit Property
            _dropdownValue = value
            Invalidate()
            OnPropertyChanged(Function() DroppedDown)
        End Set
    End Property

    Private _dropdownValue As Boolean

    Public Property HoverBackColor As Color
        Get
            Return _hoverBackColor
        End Get
        Set(value As Color)
            _hoverBackColor = value
            OnPropertyChanged(Function() HoverBackColor)
        End Set
    End Property

    Private _hoverBackColor As Color

    Public Property HoverBackColorDropDown As Color
        Get
            Return _hoverBackColorDropDown
        End Get
        Set(value As Color)
            _hoverBackColorDropDown = value
            OnPropertyChanged(Function() HoverBackColorDropDown)
        End Set
    End Property

    Private _hoverBackColorDropDown As Color

    Public Property HoverBorderColor As Color
        Get
            Return _hoverBorderColor
        End Get
        Set(value As Color)
            _hoverBorderColor = value
            OnPropertyChanged(Function() HoverBorderColor)
        End Set
    End Property

    Private _hoverBorderColor As Color

    Public Property HoverBorderColorDropDown As Color
        Get
            Return _hoverBorderColorDropDown
        End Get
        Set(value As Color)
            _hoverBorderColorDropDown = value
            OnPropertyChanged(Function() HoverBorderColorDropDown)
        End Set
    End Property

    Private _hoverBorderColorDropDown As Color

    Public Property HoverForeColor As Color
        Get
            Return _hoverForeColor
        End Get
        Set(value As Color)
            _hoverForeColor = value
            OnPropertyChanged(Function() HoverForeColor)
        End Set
    End Property

    Private _hoverForeColor As Color

    Public Property HoverForeColorDropDown As Color
        Get
            Return _hoverForeColorDropDown
        End Get
        Set(value As Color)
            _hoverForeColorDropDown = value
            OnPropertyChanged(Function() HoverForeColorDropDown)
        End Set
    End Property

    Private _hoverForeColorDropDown As Color

    Public Property HoverImage As Image
        Get
            Return _hoverImage
        End Get
        Set(value As Image)
            _hoverImage = value
            OnPropertyChanged(Function() HoverImage)
        End Set
    End Property

    Private _hoverImage As Image

    Public Property ImageAlign As ContentAlignment
        Get
            Return _imageAlign
        End Get
        Set(value As ContentAlignment)
            _imageAlign = value
            OnPropertyChanged(Function() ImageAlign)
        End Set
    End Property

    Private _imageAlign As ContentAlignment

    ''' <summary>
    ''' 获取或设置一个整数，它指定组合框列表中项的高度。
    ''' </summary>
    Public Property ItemHeight As Integer

    ''' <summary>
    ''' 获取一个包含组合框中所有项的集合。
    ''' </summary>
    Public ReadOnly Property Items As BindingList(Of TItem)
        <MethodImpl(MethodImplOptions.Synchronized)>
        Get
            ' The constructor touches Items to hook ListChanged, so the list already exists by the
            ' time any caller sees it. The Synchronized getter stops two threads from creating two
            ' lists.
            If _items Is Nothing Then
                _items = New BindingList(Of TItem)
            End If
            Return _items
        End Get
    End Property

    Private _items As BindingList(Of TItem)

    ''' <summary>
    ''' 获取或设置最大显示的下拉列表项数。
    ''' </summary>
    Public Property MaxDropDownItems As Integer

    Public Property NormalBackColor As Color
        Get
            Return _normalBackColor
        End Get
        Set(value As Color)
            _normalBackColor = value
            OnPropertyChanged(Function() NormalBackColor)
        End Set
    End Property

    Private _normalBackColor As Color

    Public Property NormalBackColorDropDown As Color
        Get
            Return _normalBackColorDropDown
        End Get
        Set(value As Color)
            _normalBackColorDropDown = value
            OnPropertyChanged(Function() NormalBackColorDropDown)
        End Set
    End Property

    Private _normalBackColorDropDown As Color

    Public Property NormalBorderColor As Color
        Get
            Return _normalBorderColor
        End Get
        Set(value As Color)
            _normalBorderColor = value
            OnPropertyChanged(Function() NormalBorderColor)
        End Set
    End Property

    Private _normalBorderColor As Color

    Public Property NormalBorderColorDropDown As Color
        Get
            Return _normalBorderColorDropDown
        End Get
        Set(value As Color)
            _normalBorderColorDropDown = value
            OnPropertyChanged(Function() NormalBorderColorDropDown)
        End Set
    End Property

    Private _normalBorderColorDropDown As Color

    Public Property NormalForeColor As Color
        Get
            Return _normalForeColor
        End Get
        Set(value As Color)
            _normalForeColor = value
            OnPropertyChanged(Function() NormalForeColor)
        End Set
    End Property

    Private _normalForeColor As Color

    Public Property NormalForeColorDropDown As Color
        Get
            Return _normalForeColorDropDown
        End Get
        Set(value As Color)
            _normalForeColorDropDown = value
            OnPropertyChanged(Function() NormalForeColorDropDown)
        End Set
    End Property

    Private _normalForeColorDropDown As Color

    Public Property NormalImage As Image
        Get
            Return _normalImage
        End Get
        Set(value As Image)
            _normalImage = value
            OnPropertyChanged(Function() NormalImage)
        End Set
    End Property

    Private _normalImage As Image

    ''' <summary>
    ''' 获取或设置一个值，这个值指定当前选定的index
    ''' </summary>
    Public Property SelectedIndex As Integer
        Get
            ' Derived, not stored. It returns -1 when nothing is selected or the selected item is
            ' no longer in Items. With duplicates it returns the first match: in {"a","b","a"},
            ' setting index 2 selects "a", and this then reads back 0.
            Return Items.IndexOf(SelectedItem)
        End Get
        Set(index As Integer)
            ' An index that fails IsClampNeq(-1, Items.Count) is ignored with no event and no
            ' change.
            If index.IsClampNeq(-1, Items.Count) Then
                SelectedItem = Items(index)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置在控件中当前选定的项。
    ''' </summary>
    Public Property SelectedItem As TItem
        Get
            Return _selectedItem
        End Get
        Set(value As TItem)
            ' The old item is kept so both events can report it. Reassigning the same item still
            ' rewrites Text, repaints and raises both events.
            Dim lastItem As TItem = _selectedItem
            _selectedItem = value
            SetText()
            Invalidate()
            RaiseEvent SelectedItemChanged(Me, New SelectedItemChangedEventArgs(Of TItem)(lastItem, SelectedItem))
            ' Indexes are looked up at raise time. An old item already removed from Items is
            ' reported as -1.
            RaiseEvent SelectedIndexChanged(Me, New SelectedItemChangedEventArgs(Of Integer)(Items.IndexOf(lastItem), Items.IndexOf(SelectedItem)))
        End Set
    End Property

    Private _selectedItem As TItem

    ''' <summary>
    ''' 隐藏矩形框
    ''' </summary>
    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            ' No dotted focus rectangle is drawn around the control.
            Return False
        End Get
    End Property


    Public Event SelectedItemChanged As EventHandler(Of SelectedItemChangedEventArgs(Of TItem))
    Public Event TextBoxValidated As EventHandler

    Public Property TextAlign As ContentAlignment
        Get
            Return _textAlign
        End Get
        Set(value As ContentAlignment)
            _textAlign = value
            OnPropertyChanged(Function() TextAlign)
        End Set
    End Property

    Private _textAlign As ContentAlignment

    Public Property TextAlignDropDown As ContentAlignment
        Get
            Return _textAlignDropDown
        End Get
        Set(value As ContentAlignment)
            _textAlignDropDown = value
            OnPropertyChanged(Function() TextAlignDropDown)
        End Set
    End Property

    Private _textAlignDropDown As ContentAlignment

#End Region
#Region "Ctor"

    ''' <summary>
    ''' 构造方法
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' DropDownList by default, so the edit box stays hidden until DropDown is chosen.
        DropDownStyle = ComboBoxStyle.DropDownList
        MaxDropDownItems = 8
        ItemHeight = 18
        TextAlign = ContentAlignment.MiddleLeft
        ImageAlign = ContentAlignment.MiddleLeft

        AutoSize = False
        Font = AppCore.Fonts.Font12

        ' UserControl control line style.

        Const userPaint As Boolean = True

        ' Resize redraw and double buffering share one constant so they are switched together.
        ResizeRedraw = userPaint
        DoubleBuffered = userPaint
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' Not opaque and transparent-capable, so the parent shows through the transparent
        ' BackColor set below.
        SetStyle(ControlStyles.Opaque, False)

        Padding = Padding.Empty
        Margin = Padding.Empty

        ForeColor = Color.Transparent
        BackColor = Color.Transparent

        ' Selects the first item when it is added while Text is empty; see OnItemsChanged.
        AddHandler Items.ListChanged, AddressOf OnItemsChanged
        ' Load selects item 0 if nothing valid is selected when the control first loads.
        AddHandler Me.Load, AddressOf OnControlLoad

        AddHandler Me.MouseEnter,
            Sub(o As Object, e As EventArgs)
                ' Entering the combo resets the parent's cursor to its default.
                If TypeOf o Is Control AndAlso TryCast(o, Control).Parent IsNot Nothing Then
                    TryCast(o, Control).Parent.ResetCursor()
                End If
            End Sub

        ' Child controls cover this control, so their mouse events are forwarded to this control's
        ' own handlers. That way the Disabled checks and the MouseEnter/Leave handlers run as if
        ' the combo itself had been hit. Only direct children are hooked: the button qualifies,
        ' but the text box sits inside the button.
        AddHandler Me.ControlAdded,
            Sub(sender As Object, args As ControlEventArgs)
                ' ControlAdded is raised on this control, so sender is the combo itself, captured
                ' for the nested handlers.
                Dim comboBox = TryCast(sender, GComboBox(Of TItem))
                If comboBox IsNot Nothing Then
                    AddHandler args.Control.MouseEnter,
                        Sub(s As Object, e As EventArgs)
                            comboBox.OnMouseEnter(EventArgs.Empty)
                        End Sub
                    AddHandler args.Control.MouseLeave,
                        Sub(s As Object, e As EventArgs)
                            comboBox.OnMouseLeave(EventArgs.Empty)
                        End Sub
                    AddHandler args.Control.MouseDown,
                        Sub(s As Object, e As MouseEventArgs)
                            Dim clientPoint As Point = comboBox.PointToClient(MousePosition)
                            ' The child's e.X/e.Y are in its own coordinates. The point is rebuilt
                            ' from the screen mouse position in this control's client coordinates.
                            comboBox.OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, clientPoint.X, clientPoint.Y, e.Delta))
                        End Sub
                    AddHandler args.Control.MouseUp,
                        Sub(s As Object, e As MouseEventArgs)
                            Dim clientPoint As Point = comboBox.PointToClient(MousePosition)
                            comboBox.OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, clientPoint.X, clientPoint.Y, e.Delta))
                        End Sub
                End If
            End Sub
    End Sub

#End Region
#Region "Public Method"

#Region "Ovrride"

    ''' <summary>
    ''' Once the button exists, it decides the preferred size because it fills the control.
    ''' </summary>
    Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
        If BtnBackground Is Nothing Then
            Return MyBase.GetPreferredSize(proposedSize)
        Else
            Return BtnBackground.GetPreferredSize(proposedSize)
        End If
    End Function

    Protected Overrides Sub OnClick(e As EventArgs)
        If Not Disabled Then MyBase.OnClick(e)
    End Sub


    ''' <summary>
    ''' Runs when the control is first created. The initializer seeds the button with current
    ''' values, and the bindings below keep them in step afterwards.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()

        SuspendLayout()

        ' Button background.
        BtnBackground = New GImageButtonRound With
                    {
                        .Dock = DockStyle.Fill,
                        .Padding = DpiEx.GetScaledPadding(2, 0, 0, 0),
                        .TextImageRelation = TextImageRelation.ImageBeforeText,
                        .AutoEllipsis = False,
                        .Font = Font,
                        .ImageAlign = ImageAlign,
                        .TextAlign = TextAlign,
                        .NormalForeColor = NormalForeColor,
                        .DownForeColor = DownForeColor,
                        .HoverForeColor = HoverForeColor,
                        .DisableForeColor = DisableForeColor,
                        .NormalBackColor = NormalBackColor,
                        .DownBackColor = DownBackColor,
                        .HoverBackColor = HoverBackColor,
                        .DisableBackColor = DisableBackColor,
                        .NormalBorderColor = NormalBorderColor,
                        .DownBorderColor = DownBorderColor,
                        .HoverBorderColor = HoverBorderColor,
                        .DisableBorderColor = DisableBorderColor,
                        .CornerRadius = CornerRadius,
                        .BorderSides = BorderSides,
                        .BorderColor = BorderColor,
                        .NormalImage = NormalImage,
                        .DownImage = DownImage,
                        .HoverImage = HoverImage,
                        .DisableImage = DisableImage,
                        .Disabled = Disabled
                    }

        ' Each binding ties a button property to the same-named property here. With
        ' OnPropertyChanged update mode, a change made on the button is also written back here.
        ' That is why Disabled guards against unchanged values.
        BtnBackground.AddDataBinding(Function(b) b.ImageAlign, Me, Function(C) C.ImageAlign, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.TextAlign, Me, Function(C) C.TextAlign, False, DataSourceUpdateMode.OnPropertyChanged)

        BtnBackground.AddDataBinding(Function(b) b.NormalForeColor, Me, Function(C) C.NormalForeColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DownForeColor, Me, Function(C) C.DownForeColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.HoverForeColor, Me, Function(C) C.HoverForeColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DisableForeColor, Me, Function(C) C.DisableForeColor, False, DataSourceUpdateMode.OnPropertyChanged)

        BtnBackground.AddDataBinding(Function(b) b.NormalBackColor, Me, Function(C) C.NormalBackColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DownBackColor, Me, Function(C) C.DownBackColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.HoverBackColor, Me, Function(C) C.HoverBackColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DisableBackColor, Me, Function(C) C.DisableBackColor, False, DataSourceUpdateMode.OnPropertyChanged)

        BtnBackground.AddDataBinding(Function(b) b.NormalBorderColor, Me, Function(C) C.NormalBorderColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DownBorderColor, Me, Function(C) C.DownBorderColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.HoverBorderColor, Me, Function(C) C.HoverBorderColor, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DisableBorderColor, Me, Function(C) C.DisableBorderColor, False, DataSourceUpdateMode.OnPropertyChanged)

        BtnBackground.AddDataBinding(Function(b) b.CornerRadius, Me, Function(C) C.CornerRadius, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.BorderSides, Me, Function(C) C.BorderSides, False, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.BorderColor, Me, Function(C) C.BorderColor, False, DataSourceUpdateMode.OnPropertyChanged)

        BtnBackground.AddDataBinding(Function(b) b.NormalImage, Me, Function(C) C.NormalImage, True, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DownImage, Me, Function(C) C.DownImage, True, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.HoverImage, Me, Function(C) C.HoverImage, True, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.DisableImage, Me, Function(C) C.DisableImage, True, DataSourceUpdateMode.OnPropertyChanged)

        BtnBackground.AddDataBinding(Function(b) b.Font, Me, Function(C) C.Font, True, DataSourceUpdateMode.OnPropertyChanged)
        BtnBackground.AddDataBinding(Function(b) b.Disabled, Me, Function(C) C.Disabled, False, DataSourceUpdateMode.OnPropertyChanged)

        ' Overridable hook that binds the button's Text with ellipsis formatting.
        BindText()
        ' A width change re-reads the text binding so the cut-off point is recomputed; see
        ' OnButtonSizeChanged.
        AddHandler BtnBackground.SizeChanged, AddressOf OnButtonSizeChanged
        AddHandler BtnBackground.Paint, AddressOf OnButtonPaint


        ' text box.
        Dim editBox As New GImageTextBox With
                            {
                                .Bounds = New Rectangle(CInt(DpiEx.GetScaledValue(3.5F, DpiEx.ScaleXY.X)), CInt(DpiEx.GetScaledValue(2.5F, DpiEx.ScaleXY.Y)), BtnBackground.Width - 36, 16),
                                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom _
                                                    Or AnchorStyles.Left Or AnchorStyles.Right,
                                .BorderStyle = BorderStyle.None,
                                .ForeColor = NormalForeColor,
                                .BackColor = NormalBackColor,
                                .Font = Font
                            }

        AddHandler editBox.Validated, AddressOf OnTextBoxValidated
        AddHandler editBox.EnabledChanged, AddressOf OnTextBoxEnableChanged
        AddHandler editBox.Enter, AddressOf OnTextBoxEnter


        ' Two-way on Text, so typing in DropDown style changes this control's Text. That then
        ' reaches the button through BindText.
        editBox.AddDataBinding(Function(c) c.Text, Me, Function(d) d.Text, True, DataSourceUpdateMode.OnPropertyChanged)
        ' Never-mode binding used only to compute visibility. The Format handler turns the style
        ' into a Boolean, True only when the box is enabled and the style is DropDown.
        AddHandler editBox.AddDataBinding(Function(b) b.Visible, Me, Function(c) c.DropDownStyle, False, DataSourceUpdateMode.Never).Format,
            Sub(sender As Object, args As ConvertEventArgs)
                args.Value = editBox.Enabled AndAlso DirectCast(args.Value, ComboBoxStyle) = ComboBoxStyle.DropDown
            End Sub

        ' ContentAlignment becomes a HorizontalAlignment by column, dropping the row. Parse maps
        ' back to the middle row, so BottomRight goes out as Right and comes back as MiddleRight.
        Dim alignBinding As Binding = editBox.AddDataBinding(Function(b) b.TextAlign, Me, Function(b) b.TextAlign, False, DataSourceUpdateMode.OnPropertyChanged)
        AddHandler alignBinding.Format,
            Sub(sender As Object, args As ConvertEventArgs)
                Select Case DirectCast(args.Value, ContentAlignment)
                    Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                        args.Value = HorizontalAlignment.Left
                    Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                        args.Value = HorizontalAlignment.Center
                    Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                        args.Value = HorizontalAlignment.Right
                End Select
            End Sub
        AddHandler alignBinding.Parse,
            Sub(sender As Object, args As ConvertEventArgs)
                Select Case DirectCast(args.Value, HorizontalAlignment)
                    Case HorizontalAlignment.Left
                        args.Value = ContentAlignment.MiddleLeft
                    Case HorizontalAlignment.Right
                        args.Value = ContentAlignment.MiddleRight
                    Case HorizontalAlignment.Center
                        args.Value = ContentAlignment.MiddleCenter
                End Select
            End Sub

        ' The edit box sits over the button, so its back color follows the button's hover, pressed
        ' and normal states to match it.
        AddHandler BtnBackground.MouseEnter,
            Sub(sender As Object, args As EventArgs)
                editBox.BackColor = HoverBackColor
            End Sub
        AddHandler BtnBackground.MouseLeave,
            Sub(sender As Object, args As EventArgs)
                editBox.BackColor = NormalBackColor
            End Sub
        AddHandler BtnBackground.MouseDown,
            Sub(sender As Object, args As MouseEventArgs)
                editBox.BackColor = DownBackColor
            End Sub
        ' After release, the hover color stays only if the pointer is still inside the button.
        AddHandler BtnBackground.MouseUp,
            Sub(sender As Object, args As MouseEventArgs)
                Dim ctrl = TryCast(sender, Control)
                If ctrl IsNot Nothing AndAlso ctrl.ClientRectangle.Contains(args.Location) Then
                    editBox.BackColor = HoverBackColor
                Else
                    editBox.BackColor = NormalBackColor
                End If
            End Sub

        ' Adding the button to this control fires ControlAdded, which installs the mouse
        ' forwarding.
        BtnBackground.Controls.Add(editBox)
        Controls.AddRange(New Control() {BtnBackground})

        ' Added after the color handler, so a press first recolors the edit box and then opens or
        ' closes the popup.
        AddHandler BtnBackground.MouseDown, AddressOf BtnBackgroundOnMouseDown

        ResumeLayout()
        MyBase.OnCreateControl()
    End Sub

#End Region

#Region "Protect"

    ''' <summary>
    ''' The button's Text follows this control's Text one way only (Never mode). The Format handler
    ''' sets the tooltip to the full text, posted with BeginInvoke so it runs later on the message
    ''' loop. It then returns a string cut with an end ellipsis to the free width.
    ''' </summary>
    Protected Overridable Sub BindText()
        ' hook.
        AddHandler BtnBackground.AddDataBinding(Function(b) b.Text, Me, Function(C) C.Text, True, DataSourceUpdateMode.Never).Format,
            Sub(sender As Object, args As ConvertEventArgs)
                Dim dpiX As Single, dpiY As Single
                PublicUntility.Extension.DpiEx.RefreshDpi(BtnBackground, dpiX, dpiY)

                Dim itemText = Convert.ToString(args.Value)
                BeginInvoke(
                    New Action(Of String)(
                        Sub(s) _tips.SetToolTip(BtnBackground, s)), itemText)

                ' Free width is the client width minus the normal image, the arrow and their
                ' margins. With dpiX 1, width 100, no normal image and a 12-wide arrow: 100 - 0 -
                ' 16 - 4 = 80 pixels.
                args.Value = StringExt.GetEllipsisText(itemText, BtnBackground.Font,
                                            BtnBackground.ClientSize.Width -
                                            If(NormalImage Is Nothing, 0F, NormalImage.Width + 4 * dpiX) -
                                            If(ArrowImage Is Nothing, 0F, ArrowImage.Width + 4 * dpiX) -
                                            4 * dpiX, StringExt.EllipsisFormat.End)
            End Sub
    End Sub


    ''' <summary>
    ''' Press toggles the list. When closed, it builds a new list box and popup; when open, it
    ''' closes the popup stored in the button's Tag.
    ''' </summary>
    Protected Overridable Sub BtnBackgroundOnMouseDown(o As Object, mouseEventArgs As MouseEventArgs)
        If DroppedDown = False Then
            '1.
            Dim dpiX As Single, dpiY As Single
            PublicUntility.Extension.DpiEx.RefreshDpi(TryCast(o, Control), dpiX, dpiY)

            'GImageListBox
            Dim popupList As New GImageListBox With
                     {
                         .Dock = DockStyle.Fill,
                         .DrawMode = DrawMode.OwnerDrawFixed,
                         .ItemHeight = Convert.ToInt32(ItemHeight * dpiY),
                         .TextAlign = TextAlignDropDown,
                         .NormalForeColor = NormalForeColorDropDown,
                         .DownForeColor = DownForeColorDropDown,
                         .HoverForeColor = HoverForeColorDropDown,
                         .NormalBackColor = NormalBackColorDropDown,
                         .DownBackColor = DownBackColorDropDown,
                         .HoverBackColor = HoverBackColorDropDown,
                         .NormalBorderColor = NormalBorderColorDropDown,
                         .DownBorderColor = DownBorderColorDropDown,
                         .HoverBorderColor = HoverBorderColorDropDown,
                         .CornerRadius = CornerRadiusDropDown,
                         .Font = Font
                     }
            ' A snapshot of Items. Changes to Items while the list is open do not appear in it.
            popupList.Items.AddRange(Items.Cast(Of Object).ToArray())

            'GPopup
            Dim itemSize As Double
            Using g As Graphics = popupList.CreateGraphics()
                ' Width of the widest item text, rounded up. DefaultIfEmpty makes an empty list
                ' give 0 instead of throwing.
                itemSize = popupList.Items.OfType(Of Object).Select(Of String)(Function(o1) Convert.ToString(o1)).Select(Function(s) Math.Ceiling(g.MeasureString(s, popupList.Font).Width)).DefaultIfEmpty(0.0).Max()
                ' Width is the larger of button width minus 2 and widest text plus 8, plus 20 more
                ' when items exceed MaxDropDownItems. Height is min(count, MaxDropDownItems) rows.
                ' With 10 items, max 8, row 18, widest 70 and button 100: width max(98, 98) = 98,
                ' height 144. An empty list gives height 0.
                popupList.Size = New Size(CInt(Math.Max(BtnBackground.Width - 2, itemSize + 8 + If(popupList.Items.Count > MaxDropDownItems, 20, Nothing))), Convert.ToInt32(Math.Min(popupList.Items.Count, MaxDropDownItems) * popupList.ItemHeight))
            End Using
            Dim popup As New GPopup(popupList)
            ' A closed list goes with the combo, not at once: Mono's dialog loop still reaches
            ' the last one shown, and one left to the finalizer ends the program with an error.
            _components.Add(popup)

            popup.Padding = New Padding(1)
            popup.ShowingAnimation = PopupAnimations.TopToBottom Or PopupAnimations.Slide
            popup.HidingAnimation = PopupAnimations.BottomToTop Or PopupAnimations.Slide
            popup.Host.BackColor = NormalBackColorDropDown

            '2.
            If SelectedIndex = -1 Then
                ' With no selection inside Items, the list is offered SelectedItem, or Text when
                ' SelectedItem is Nothing.
                popupList.SelectedItem = If(CObj(SelectedItem), Text)
            ElseIf popupList.Items.Count >= SelectedIndex Then
                ' The list was copied from Items in order, so the index carries over directly.
                popupList.SelectedIndex = SelectedIndex
            End If

            'hook.
            AddHandler popupList.SelectedIndexChanged, AddressOf OnPopupSelectedIndexChanged
            AddHandler popupList.Click,
                Sub(sender As Object, args As EventArgs)
                    ' With CloseOnDoubleClick set, a single click still changes the selection
                    ' through SelectedIndexChanged but leaves the list open.
                    If Not CloseOnDoubleClick Then
                        popup.Close()
                    End If
                End Sub
            AddHandler popupList.DoubleClick,
                Sub(sender As Object, args As EventArgs)
                    If CloseOnDoubleClick Then
                        popup.Close()
                    End If
                End Sub

            ' o is the button whose MouseDown started this. Its Tag holds the open popup so the
            ' else branch and OnTextBoxEnter can close it; Closed clears it again.
            AddHandler popup.Opened,
                Sub(sender As Object, args As EventArgs)
                    DroppedDown = True
                    DirectCast(o, Control).Tag = sender
                End Sub
            AddHandler popup.Closed,
                Sub(sender As Object, args As ToolStripDropDownClosedEventArgs)
                    DroppedDown = False
                    DirectCast(o, Control).Tag = Nothing
                End Sub
            AddHandler popup.Closing, AddressOf OnPopupClosing
            ' Shown directly under the button, aligned to its left edge.
            popup.Show(BtnBackground, 0, BtnBackground.Height)
        Else
            ' Closing from here raises Closed, which resets DroppedDown and Tag.
            Dim dropDown = TryCast(DirectCast(o, Control).Tag, ToolStripDropDown)
            If dropDown IsNot Nothing Then
                dropDown.Close()
            End If
        End If
    End Sub


#End Region
#End Region
#Region "Protected Method"

#Region "override"

    ''' <summary>
    ''' Disposing the container also disposes the tooltip and every popup created so far.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' The mouse overrides drop events while Disabled. This covers events forwarded from child
    ''' controls too, since the forwarding calls these methods.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(mevent As MouseEventArgs)
        If Not Disabled Then MyBase.OnMouseDown(mevent)
    End Sub
    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        If Not Disabled Then MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        If Not Disabled Then MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseMove(mevent As MouseEventArgs)
        If Not Disabled Then MyBase.OnMouseMove(mevent)
    End Sub
    Protected Overrides Sub OnMouseUp(mevent As MouseEventArgs)
        If Not Disabled Then MyBase.OnMouseUp(mevent)
    End Sub

    ''' <summary>
    ''' Raises PropertyChanged with the name ExpressionExt.ExtractPropertyName takes from a lambda
    ''' such as Function() BorderColor.
    ''' </summary>
    Protected Sub OnPropertyChanged(Of T)(propertyExpression As Expression(Of Func(Of T)))
        OnPropertyChanged(ExpressionExt.ExtractPropertyName(propertyExpression))
    End Sub

    Protected Sub OnPropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

#End Region
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Clearing first forces a Text change even when the new text equals the old. The button's text
    ''' binding then re-runs its Format handler, which redoes the ellipsis and tooltip.
    ''' Convert.ToString turns a Nothing item into an empty string.
    ''' </summary>
    Protected Overridable Sub SetText()
        Text = Nothing
        Text = Convert.ToString(SelectedItem)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)

        ' When Disabled, the result of WM_NCHITTEST is replaced after the base handler has run.
        ' When enabled, the base result is kept.
        Const WM_NCHITTEST As Integer = &H84

        ' -1 is HTTRANSPARENT, so while Disabled, hit tests fall through to whatever window lies
        ' underneath.
        If Disabled AndAlso m.Msg = WM_NCHITTEST Then
            m.Result = New IntPtr(-1)
        End If
    End Sub

#End Region
#Region "Private Method"

#Region "Event"

    ''' <summary>
    ''' Auto-selects only when an item lands at index 0 while Text is empty, as when the first item
    ''' goes into an empty list. An item whose text is empty leaves Text empty, so a later insert at
    ''' 0 selects again.
    ''' </summary>
    Private Sub OnItemsChanged(sender As Object, args As ListChangedEventArgs)
        If args.NewIndex = 0 AndAlso args.ListChangedType = ListChangedType.ItemAdded AndAlso String.IsNullOrEmpty(Text) Then
            SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Also replaces a SelectedItem that is not in Items, since that reads as index -1.
    ''' </summary>
    Private Sub OnControlLoad(sender As Object, args As EventArgs)
        If SelectedIndex = -1 AndAlso Items.Count > 0 Then
            SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' ReadValue pushes the current Text through the Format handler again, recomputing the ellipsis
    ''' for the new width.
    ''' </summary>
    Private Sub OnButtonSizeChanged(sender As Object, args As EventArgs)
        Dim textBinding As Binding = BtnBackground.DataBindings("Text")
        If textBinding IsNot Nothing Then
            textBinding.ReadValue()
        End If
    End Sub

    ''' <summary>
    ''' Draws ArrowImage at the right edge, centered vertically and inset from the right by the same
    ''' margin as from the top. With a 100x26 button, a 12x12 arrow and dpi 1: margin 7, rectangle
    ''' at (81, 7), 12 by 12. Nothing is drawn if the sender is not a Button or no arrow is set.
    ''' </summary>
    Private Sub OnButtonPaint(sender As Object, args As PaintEventArgs)
        Dim btn = TryCast(sender, Button)
        If btn IsNot Nothing Then
            Dim r = btn.ClientRectangle
            If ArrowImage IsNot Nothing Then
                Dim dpiX As Single, dpiY As Single
                PublicUntility.Extension.DpiEx.RefreshDpi(btn, dpiX, dpiY)
                Dim g = args.Graphics
                If DroppedDown Then
                    ' Three destination points map the image's upper-left, upper-right and
                    ' lower-left corners. Giving bottom, bottom, top flips the arrow upside down
                    ' while the list is open.
                    g.DrawImage(ArrowImage,
                                New PointF() {New PointF(r.Right - ArrowImage.Width * dpiX - (r.Height - ArrowImage.Height * dpiY) * 0.5F,
                                                  (r.Height + ArrowImage.Height * dpiY) * 0.5F),
                                       New PointF(r.Right - (r.Height - ArrowImage.Height * dpiY) * 0.5F,
                                                  (r.Height + ArrowImage.Height * dpiY) * 0.5F),
                                       New PointF(r.Right - ArrowImage.Width * dpiX - (r.Height - ArrowImage.Height * dpiY) * 0.5F,
                                                  (r.Height - ArrowImage.Height * dpiY) * 0.5F)})
                Else
                    g.DrawImage(ArrowImage,
                                New RectangleF(r.Right - ArrowImage.Width * dpiX - (r.Height - ArrowImage.Height * dpiY) * 0.5F,
                                               (r.Height - ArrowImage.Height * dpiY) * 0.5F,
                                               ArrowImage.Width * dpiX,
                                               ArrowImage.Height * dpiY))
                End If
            End If
        End If
    End Sub

    Private Sub OnTextBoxValidated(sender As Object, args As EventArgs)
        RaiseEvent TextBoxValidated(Me, args)
    End Sub

    ''' <summary>
    ''' The Visible binding re-evaluates only when DropDownStyle changes, so an Enabled change
    ''' reapplies the same rule here.
    ''' </summary>
    Private Sub OnTextBoxEnableChanged(sender As Object, args As EventArgs)
        Dim editBox = TryCast(sender, TextBox)
        If editBox IsNot Nothing Then
            editBox.Visible = editBox.Enabled AndAlso DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub

    ''' <summary>
    ''' Focusing the edit box closes an open list.
    ''' </summary>
    Private Sub OnTextBoxEnter(sender As Object, args As EventArgs)
        If DroppedDown Then
            Dim dropDown = TryCast(BtnBackground.Tag, ToolStripDropDown)
            If dropDown IsNot Nothing Then
                dropDown.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each selection change in the list becomes this control's SelectedItem, updating Text and
    ''' raising both events.
    ''' </summary>
    Private Sub OnPopupSelectedIndexChanged(sender As Object, args As EventArgs)
        SelectedItem = DirectCast(DirectCast(sender, GImageListBox).SelectedItem, TItem)
    End Sub

    Private Sub OnPopupClosing(sender As Object, args As ToolStripDropDownClosingEventArgs)
        ' Keyboard and explicit Close calls always close. For AppFocusChange, AppClicked and
        ' ItemClicked, closing is cancelled only while the pointer is over the button. In that
        ' case the button's MouseDown still sees DroppedDown True and closes the popup through
        ' Tag, instead of finding it closed and opening a new one.
        args.Cancel = Not (args.CloseReason <> ToolStripDropDownCloseReason.AppFocusChange AndAlso args.CloseReason <> ToolStripDropDownCloseReason.AppClicked AndAlso args.CloseReason <> ToolStripDropDownCloseReason.ItemClicked) AndAlso BtnBackground.Parent.RectangleToScreen(BtnBackground.Bounds).Contains(MousePosition)
    End Sub

#End Region

#End Region
#Region "Event"

    Public Event SelectedIndexChanged As EventHandler(Of SelectedItemChangedEventArgs(Of Integer))

#End Region
#Region "Class"

    ''' <summary>
    ''' Carries old and new values for both change events. For SelectedIndexChanged they come from
    ''' IndexOf, so either may be -1.
    ''' </summary>
    Public Class SelectedItemChangedEventArgs(Of T)
        Inherits EventArgs

#Region "Property"

        Public Property NewValue As T
        Public Property OldValue As T

#End Region
#Region "Ctor"

        Public Sub New(oldValue As T, newValue As T)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub

#End Region
    End Class

#End Region
End Class
End Namespace
