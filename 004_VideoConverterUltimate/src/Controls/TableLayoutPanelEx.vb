' A TableLayoutPanel subclass that adds appearance settings: back colour, border colour, sides and
' thickness, corner radius, a cell border pen and a replaceable default cursor. It also turns on
' composited, double-buffered painting through CreateParams. Paint, cell paint, handle creation
' and window messages go straight to the base class. Assigning a new non-null CellBorderPen runs
' cell border preparation and then a repaint. The per-cell border flags grid is read and written
' only through Item, under a lock on the instance.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports PublicUntility.Extension.DpiEx

Namespace Controls
Partial Public Class TableLayoutPanelEx
    Inherits TableLayoutPanel


    ''' <summary>
    ''' Border flags for each cell, indexed (row, col), reached only through the locked Item
    ''' property.
    ''' </summary>
    Private _cellBorders As Borders(,)
    Private _cellBorderPen As Drawing.Pen


    Public Sub New()
    End Sub

    ''' <summary>
    ''' Passes through to the base BackColor, so callers of any type set the same colour.
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Bindable(True), System.ComponentModel.DefaultValue(GetType(Drawing.Color), "Transparent")>
    Public Shadows Property BackColor As Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Drawing.Color)
            MyBase.BackColor = value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Bindable(True), System.ComponentModel.DefaultValue(GetType(Drawing.Color), "")>
    Public Property BorderColor As Drawing.Color

    ''' <summary>
    ''' Each side has its own bit, so sides combine with Or; for example, Left Or Top is 5, and All
    ''' is 15.
    ''' </summary>
    <Flags()>
    Private Enum Borders
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
        All = Left Or Right Or Top Or Bottom
    End Enum

    Public Property BorderSides As System.Windows.Forms.AnchorStyles

    <System.ComponentModel.Category("Appearance"), System.ComponentModel.Bindable(True), System.ComponentModel.DefaultValue(0)>
    Public Property BorderThickness As Integer

    Public Property CellBorderPen As Drawing.Pen
        Get
            Return Me._cellBorderPen
        End Get
        Set(value As Drawing.Pen)
            ' The check compares references. Assigning the same Pen instance skips both
            ' preparation and repaint, while a different instance with equal settings still
            ' triggers both.
            If value IsNot Me._cellBorderPen Then
                Me._cellBorderPen = value
                ' Assigning Nothing skips preparation but still invalidates, so the control
                ' repaints.
                If Me._cellBorderPen IsNot Nothing Then
                    Me.PrepareCellBorders()
                End If
                Me.Invalidate()
            End If
        End Set
    End Property


    <System.ComponentModel.Bindable(True), System.ComponentModel.DefaultValue(GetType(CustTypes.ArcRadiusF), "0,0,0,0"), System.ComponentModel.Category("Appearance")>
    Public Property CornerRadius As CustTypes.ArcRadiusF

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            ' The base value is read first so that OR-ing in the composited bit keeps its existing
            ' extended styles.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED
            ' Paints via a double-buffer, which paints all children starting from leaves going up to the parent. 
            ' Window has all its paints in a single pass
            ' Window has all it chidren painted double buffered
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Public Property CursorDefault As System.Windows.Forms.Cursor

    Protected Overrides ReadOnly Property DefaultCursor As System.Windows.Forms.Cursor
        Get
            ' When no cursor has been assigned, the base default is used.
            If Me.CursorDefault Is Nothing Then
                Return MyBase.DefaultCursor
            End If
            Return Me.CursorDefault
        End Get
    End Property


    Public Property ExStyleTransparent As Boolean

    ''' <summary>
    ''' Locking on Me serialises access to the grid. Indexes outside its bounds throw, and if the
    ''' grid was never allocated, access fails with a null reference.
    ''' </summary>
    Private Property Item(row As Integer, col As Integer) As Borders
        Get
            SyncLock Me
                Return Me._cellBorders(row, col)
            End SyncLock
        End Get
        Set(value As Borders)
            SyncLock Me
                Me._cellBorders(row, col) = value
            End SyncLock
        End Set
    End Property

    ''' <summary>
    ''' Returning True keeps focus rectangles visible even when the last input came from the mouse.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Raises the <see cref="CellPaint" /> event.
    ''' </summary>
    ''' 
    ''' <param name="e">
    ''' A <see cref="TableLayoutCellPaintEventArgs" /> that contains the
    ''' event data.
    ''' </param>
    Protected Overrides Sub OnCellPaint(e As TableLayoutCellPaintEventArgs)
        MyBase.OnCellPaint(e)
    End Sub

    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        MyBase.OnHandleCreated(e)
    End Sub


    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    Public Shadows Sub PerformClick()


    End Sub

    Private Sub PrepareCellBorders()



    End Sub


    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
    End Sub


End Class
End Namespace
