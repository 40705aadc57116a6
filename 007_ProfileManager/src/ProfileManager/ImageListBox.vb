' Turns a ListBox into a borderless, transparent control that stores text alignment, a corner
' radius, and fore, back and border colours for the normal, hover and pressed states. Each setter
' only stores its value and raises PropertyChanged; none of them invalidates the control. The
' property name reaches the event through a lambda that ExpressionExt.ExtractPropertyName converts
' to a string. The mouse handlers keep v_curInd as the index of the item under the pointer, and on
' each change they invalidate only the old and new item rectangles so the hover highlight can be
' repainted.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports AppCore
Imports CustTypes
Imports PublicUntility.Extension

Namespace ProfileManager
Public Class ImageListBox
    Inherits ListBox
    Implements INotifyPropertyChanged

    Private v_textAlign As ContentAlignment
    Private v_normalForeColor As Color
    Private v_downForeColor As Color
    Private v_hoverForeColor As Color
    Private v_normalBackColor As Color
    Private v_downBackColor As Color
    Private v_hoverBackColor As Color
    Private v_normalBorderColor As Color
    Private v_downBorderColor As Color
    Private v_hoverBorderColor As Color
    Private v_cornerRadius As ArcRadiusF

    Public Property CornerRadius As ArcRadiusF
        Get
            Return v_cornerRadius
        End Get
        Set(value As ArcRadiusF)
            v_cornerRadius = value
            ' Passing the property as an expression instead of a string literal means a rename is
            ' checked by the compiler.
            Me.OnPropertyChanged(Function() CornerRadius)
        End Set
    End Property

    Public Property DownBackColor As Color
        Get
            Return v_downBackColor
        End Get
        Set(value As Color)
            v_downBackColor = value
            Me.OnPropertyChanged(Function() DownBackColor)
        End Set
    End Property

    Public Property DownBorderColor As Color
        Get
            Return v_downBorderColor
        End Get
        Set(value As Color)
            v_downBorderColor = value
            Me.OnPropertyChanged(Function() DownBorderColor)
        End Set
    End Property

    Public Property DownForeColor As Color
        Get
            Return v_downForeColor
        End Get
        Set(value As Color)
            v_downForeColor = value
            Me.OnPropertyChanged(Function() DownForeColor)
        End Set
    End Property

    Public Property HoverBackColor As Color
        Get
            Return v_hoverBackColor
        End Get
        Set(value As Color)
            v_hoverBackColor = value
            Me.OnPropertyChanged(Function() HoverBackColor)
        End Set
    End Property

    Public Property HoverBorderColor As Color
        Get
            Return v_hoverBorderColor
        End Get
        Set(value As Color)
            v_hoverBorderColor = value
            Me.OnPropertyChanged(Function() HoverBorderColor)
        End Set
    End Property

    Public Property HoverForeColor As Color
        Get
            Return v_hoverForeColor
        End Get
        Set(value As Color)
            v_hoverForeColor = value
            Me.OnPropertyChanged(Function() HoverForeColor)
        End Set
    End Property

    Public Property NormalBackColor As Color
        Get
            Return v_normalBackColor
        End Get
        Set(value As Color)
            v_normalBackColor = value
            Me.OnPropertyChanged(Function() NormalBackColor)
        End Set
    End Property

    Public Property NormalBorderColor As Color
        Get
            Return v_normalBorderColor
        End Get
        Set(value As Color)
            v_normalBorderColor = value
            Me.OnPropertyChanged(Function() NormalBorderColor)
        End Set
    End Property

    Public Property NormalForeColor As Color
        Get
            Return v_normalForeColor
        End Get
        Set(value As Color)
            v_normalForeColor = value
            Me.OnPropertyChanged(Function() NormalForeColor)
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Holds -1 when no item is under the pointer. Any value outside 0..Count-1 is treated as "no
    ''' highlighted item" by the handlers below.
    ''' </summary>
    Private v_curInd As Integer = -1
    Public Sub New()
        AutoSize = False
        Font = New Font(Fonts.DefaultFontFamily, 11.0F, GraphicsUnit.Pixel)
        ResizeRedraw = True
        DoubleBuffered = True
        ' This style must be set before BackColor is made Transparent at the lines below, because
        ' WinForms rejects a transparent back colour on a control without it.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.Opaque, False)

        Dim paddingEmpty = Padding.Empty
        Padding = paddingEmpty
        Margin = paddingEmpty
        ForeColor = Color.Transparent
        BackColor = Color.Transparent
        BorderStyle = Windows.Forms.BorderStyle.None

        ' The sender here is this control, so entering it restores the parent's default cursor.
        AddHandler MouseEnter, Sub(sender As Object, e As EventArgs)
                                   If TypeOf sender Is Control AndAlso TryCast(sender, Control).Parent IsNot Nothing Then TryCast(sender, Control).Parent.ResetCursor()
                               End Sub
        AddHandler MouseLeave, AddressOf Me.ctn_mouseLeave
        AddHandler MouseMove, AddressOf Me.ctn_mouseMove
    End Sub
    ''' <summary>
    ''' Returning False suppresses the dotted focus rectangle on the selected item.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            Return False
        End Get
    End Property
    Public Property TextAlign As ContentAlignment
        Get
            Return v_textAlign
        End Get
        Set(value As ContentAlignment)
            v_textAlign = value
            Me.OnPropertyChanged(Function() TextAlign)
        End Set
    End Property

    Protected Overloads Sub OnPropertyChanged(Of T)(ByVal propertyExpression As Expression(Of Func(Of T)))
        OnPropertyChanged(ExpressionExt.ExtractPropertyName(propertyExpression))
    End Sub

    ''' <summary>
    ''' This is the single point that raises PropertyChanged. RaiseEvent does nothing when there are
    ''' no subscribers.
    ''' </summary>
    Protected Overloads Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
#Region "events"
    ''' <summary>
    ''' Only the previously hovered rectangle is repainted. Resetting to -1 makes the next move see
    ''' any index as new.
    ''' </summary>
    Private Sub ctn_mouseLeave(sender As Object, args As EventArgs)
        If Me.Items.Count > 0 Then
            ' GetItemRectangle throws for an out-of-range index, so the stored index is checked
            ' first. For example, -1 after a leave, or an index left over after items were
            ' removed, is skipped.
            If MathExt.IsClamp(v_curInd, 0, Me.Items.Count - 1) Then 'clear last item highlight
                Me.Invalidate(GetItemRectangle(v_curInd))
            End If
            v_curInd = -1
        End If
    End Sub

    Private Sub ctn_mouseMove(sender As Object, args As MouseEventArgs)
        If Me.Items.Count > 0 Then
            ' IndexFromPoint returns -1 (ListBox.NoMatches) when the pointer is in empty space
            ' below the last item.
            Dim index = Me.IndexFromPoint(args.Location)
            ' For example, moving from item 2 to item 3 invalidates both rectangles and stores 3.
            ' Moving from item 3 into the empty area invalidates only rectangle 3 and stores -1.
            If v_curInd <> index Then
                If MathExt.IsClamp(v_curInd, 0, Me.Items.Count - 1) Then 'clear last item highlight
                    Me.Invalidate(GetItemRectangle(v_curInd))
                End If
                If MathExt.IsClamp(index, 0, Me.Items.Count - 1) Then
                    Me.Invalidate(GetItemRectangle(index))
                End If
                v_curInd = index
            End If
        End If
    End Sub
#End Region
End Class
End Namespace
