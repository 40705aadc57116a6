' A ListBox subclass that holds per-state colour, border and corner-radius settings and tracks
' which item the mouse is over. Mouse move and mouse leave events update one shared hover index
' and invalidate the control only when that index changes. It also implements
' INotifyPropertyChanged: callers raise the event by property name, or by a lambda that is turned
' into a name. The focus rectangle is always turned off.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports System.Runtime.CompilerServices
Imports CustTypes

Public Class ImageListBox
    Inherits ListBox
    Implements INotifyPropertyChanged


#Region "Properties"
    ''' <summary>
    ''' Index of the item under the mouse as last seen by OnMouseMove, or -1 when no item is
    ''' hovered. Both mouse handlers compare against it before writing, so a repaint happens only
    ''' when the hover target actually changes.
    ''' </summary>
    Private _lastHoverIndex As Integer

    ''' <summary>
    ''' 控件内容的对齐方式
    ''' </summary>
    Public Property TextAlign() As ContentAlignment
        Get
            Return Me._textAlign
        End Get
        Set(ByVal value As ContentAlignment)
            ' Checking the value first means that assigning the same alignment again does not
            ' cause a repaint.
            If _textAlign <> value Then
                _textAlign = value
                Me.Invalidate()
            End If
        End Set
    End Property
    Private _textAlign As ContentAlignment

    ''' <summary>
    ''' 指示控件是否应显示其焦点提示矩形。
    ''' </summary>
    Protected ReadOnly Overrides Property ShowFocusCues() As Boolean
        Get
            ' Returning False stops the base ListBox from drawing the dotted focus rectangle, even
            ' when focus arrives by keyboard.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' 控件处于“正常”状态时的背景颜色
    ''' </summary>
    Public Property NormalBackColor() As Color
        Get
            Return Me._normalBackColor
        End Get
        Set(ByVal value As Color)
            ' Unlike TextAlign, this setter and the other colour setters store the value without
            ' calling Invalidate. A change therefore appears only at the next repaint that
            ' something else triggers.
            _normalBackColor = value
        End Set
    End Property
    Private _normalBackColor As Color
    ''' <summary>
    ''' 控件处于“按下”状态时的背景颜色
    ''' </summary>
    Public Property DownBackColor() As Color
        Get
            Return Me._downBackColor
        End Get
        Set(ByVal value As Color)
            _downBackColor = value
        End Set
    End Property
    Private _downBackColor As Color
    ''' <summary>
    ''' 控件处于“悬停”状态时的背景颜色
    ''' </summary>
    Public Property HoverBackColor() As Color
        Get
            Return Me._hoverBackColor
        End Get
        Set(ByVal value As Color)
            _hoverBackColor = value
        End Set
    End Property
    Private _hoverBackColor As Color

    ''' <summary>
    ''' 控件处于“正常”状态时的边框颜色
    ''' </summary>
    Public Property NormalBorderColor() As Color
        Get
            Return Me._normalBorderColor
        End Get
        Set(ByVal value As Color)
            _normalBorderColor = value
        End Set
    End Property
    Private _normalBorderColor As Color
    ''' <summary>
    ''' 控件处于“按下”状态时的边框颜色
    ''' </summary>
    Public Property DownBorderColor() As Color
        Get
            Return Me._downBorderColor
        End Get
        Set(ByVal value As Color)
            _downBorderColor = value
        End Set
    End Property
    Private _downBorderColor As Color
    ''' <summary>
    ''' 控件处于“悬停”状态时的边框颜色
    ''' </summary>
    Public Property HoverBorderColor() As Color
        Get
            Return Me._hoverBorderColor
        End Get
        Set(ByVal value As Color)
            _hoverBorderColor = value
        End Set
    End Property
    Private _hoverBorderColor As Color

    ''' <summary>
    ''' 控件处于“正常”状态时的前景颜色
    ''' </summary>
    Public Property NormalForeColor() As Color
        Get
            Return Me._normalForeColor
        End Get
        Set(ByVal value As Color)
            _normalForeColor = value
        End Set
    End Property
    Private _normalForeColor As Color
    ''' <summary>
    ''' 控件处于“按下”状态时的前景颜色
    ''' </summary>
    Public Property DownForeColor() As Color
        Get
            Return Me._downForeColor
        End Get
        Set(ByVal value As Color)
            _downForeColor = value
        End Set
    End Property
    Private _downForeColor As Color
    ''' <summary>
    ''' 控件处于“悬停”状态时的前景颜色
    ''' </summary>
    Public Property HoverForeColor() As Color
        Get
            Return Me._hoverForeColor
        End Get
        Set(ByVal value As Color)
            _hoverForeColor = value
        End Set
    End Property
    Private _hoverForeColor As Color

    ''' <summary>
    ''' 获取或设置按钮的圆角半径
    ''' </summary>
    Public Property CornerRadius As ArcRadiusF
        Get
            Return Me._cornerRadius
        End Get
        Set(ByVal value As ArcRadiusF)
            ' Like the colour setters, this assignment does not invalidate the control.
            _cornerRadius = value
        End Set
    End Property
    Private _cornerRadius As ArcRadiusF
#End Region

    Public Sub New()
        Me.NormalForeColor = Color.Black
        Me.HoverForeColor = Color.Black
        Me.DownForeColor = Color.Black

        Me.NormalBackColor = Color.Transparent
        Me.HoverBackColor = Color.Transparent
        Me.DownBackColor = Color.Transparent

        ' The border greys step down from 220 for normal to 200 for hover and 180 for down, so
        ' each state is slightly darker.
        Me.NormalBorderColor = Color.FromArgb(220, 220, 220)
        Me.HoverBorderColor = Color.FromArgb(200, 200, 200)
        Me.DownBorderColor = Color.FromArgb(180, 180, 180)

        ' The radius is built from the single value 3.
        Me.CornerRadius = New ArcRadiusF(3)

        ' Double buffering keeps repaints from flickering, because the whole control is
        ' invalidated on every hover change.
        Me.DoubleBuffered = True

        ' Starting at -1 matches the value that MouseLeave restores, so the first move over an
        ' item always counts as a change.
        _lastHoverIndex = -1
    End Sub

#Region "Events"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' This overload turns the lambda into a property name with GetPropertyName, then passes it to
    ''' the string overload.
    ''' </summary>
    Protected Sub OnPropertyChanged(Of T)(propertyExpression As Expression(Of Func(Of T)))
        OnPropertyChanged(GetPropertyName(propertyExpression))
    End Sub

    Protected Sub OnPropertyChanged(propertyName As String)
        ' When no handler is attached, RaiseEvent does nothing.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

    Private Sub OnMouseLeave(sender As Object, args As EventArgs) Handles Me.MouseLeave
        ' This guard avoids a needless repaint when the mouse leaves while no item is hovered.
        If _lastHoverIndex <> -1 Then
            _lastHoverIndex = -1
            Me.Invalidate()
        End If
    End Sub

    Private Sub OnMouseMove(sender As Object, args As MouseEventArgs) Handles Me.MouseMove
        ' Over empty space below the last item, IndexFromPoint returns ListBox.NoMatches (-1).
        ' Hovering blank space is therefore treated the same as leaving the control.
        Dim hoverIndex As Integer = Me.IndexFromPoint(args.Location)
        ' For example, moving within item 2 keeps the index at 2, so nothing is repainted.
        ' Crossing into item 3 stores 3 and calls Invalidate once.
        If Me._lastHoverIndex <> hoverIndex Then
            Me._lastHoverIndex = hoverIndex
            Me.Invalidate()
        End If
    End Sub

End Class
