' A user control that wraps the inner combo box ComboBoxEx1 and paints a rounded background and
' border around it. The public properties and the SelectedIndexChanged event pass straight through
' to the inner box, so callers can configure the control as if it were a combo box.
' SetComboBoxLayout sets an inset for the inner box inside the control. It runs at construction,
' on load, on every resize, and on each paint that draws the rounded background, so the inner box
' follows the control's size. Painting uses base-class members (ShowRoundBG, RoundBG,
' RoundRectRadius, ShowBorder, RoundCorner) to shape and stroke the outline.
Imports System.Drawing.Drawing2D

Public Class RoundDropDownList
    Private Shared hoverBorderPen As Pen
    Private Shared normalBorderPen1 As Pen
    Private cboFocused As Boolean

    ''' <summary>
    ''' The pens are shared by every instance and created once here. OnPaint only borrows them, so
    ''' disposing them there would break drawing for all other instances.
    ''' </summary>
    Shared Sub New()
        hoverBorderPen = New Pen(Color.FromArgb(63, 58, 59))
        normalBorderPen1 = New Pen(Color.FromArgb(63, 58, 59))
    End Sub


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Lays out the inner box as soon as InitializeComponent has set the control's size, before
        ' any load or resize event arrives.
        SetComboBoxLayout()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public ReadOnly Property ComboBox() As System.Windows.Forms.ComboBox
        Get
            Return ComboBoxEx1
        End Get

    End Property

    ''' <summary>
    ''' Raised when the embedded combo box changes its selection.
    ''' </summary>
    Public Event SelectedIndexChanged As EventHandler

    Public ReadOnly Property Items As ComboBox.ObjectCollection
        Get
            Return ComboBoxEx1.Items
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return ComboBoxEx1.SelectedIndex
        End Get
        Set(value As Integer)
            ComboBoxEx1.SelectedIndex = value
        End Set
    End Property

    Public Property DrawMode As DrawMode
        Get
            Return ComboBoxEx1.DrawMode
        End Get
        Set(value As DrawMode)
            ComboBoxEx1.DrawMode = value
        End Set
    End Property

    Public Property DropDownHeight As Integer
        Get
            Return ComboBoxEx1.DropDownHeight
        End Get
        Set(value As Integer)
            ComboBoxEx1.DropDownHeight = value
        End Set
    End Property

    Public Property DropDownWidth As Integer
        Get
            Return ComboBoxEx1.DropDownWidth
        End Get
        Set(value As Integer)
            ComboBoxEx1.DropDownWidth = value
        End Set
    End Property

    Public Property DropDownStyle As ComboBoxStyle
        Get
            Return ComboBoxEx1.DropDownStyle
        End Get
        Set(value As ComboBoxStyle)
            ComboBoxEx1.DropDownStyle = value
        End Set
    End Property

    Public Property FormattingEnabled As Boolean
        Get
            Return ComboBoxEx1.FormattingEnabled
        End Get
        Set(value As Boolean)
            ComboBoxEx1.FormattingEnabled = value
        End Set
    End Property

    Public Property ItemHeight As Integer
        Get
            Return ComboBoxEx1.ItemHeight
        End Get
        Set(value As Integer)
            ComboBoxEx1.ItemHeight = value
        End Set
    End Property

    Public Property Sorted As Boolean
        Get
            Return ComboBoxEx1.Sorted
        End Get
        Set(value As Boolean)
            ComboBoxEx1.Sorted = value
        End Set
    End Property

    Public Property ArrowBackColor As Color

    Public Property ArrowForeColor As Color

    Public Property SelectFlatBorderColor As Color

    Public Property SelectFlatInsideBorderColor As Color

    Private Sub ComboBoxEx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEx1.SelectedIndexChanged
        ' Re-raises the event with the wrapper as sender, so handlers see this control rather than
        ' the inner combo box.
        RaiseEvent SelectedIndexChanged(Me, e)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        SetComboBoxLayout()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        If MyBase.ShowRoundBG = True Then
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim backBrush As System.Drawing.Brush = New SolidBrush(Me.BackColor)
            Dim bgPen As Pen

            ' Clears to the parent's color so the corners outside the rounded path show the parent
            ' behind them. This requires the control to be parented when painted.
            e.Graphics.Clear(MyBase.Parent.BackColor)
            SetComboBoxLayout()

            bgPen = normalBorderPen1

            ' Width and height are reduced by one so the stroked outline stays inside the client
            ' area. For example, a 120x24 control gives a path over 0,0,119,23.
            Using bgPath = MyBase.RoundBG(New System.Drawing.Rectangle(0, 0, MyBase.Width - 1, MyBase.Height - 1), MyBase.RoundRectRadius)
                e.Graphics.FillPath(backBrush, bgPath)
                ' The brush is created on every paint, so it is disposed right after the fill. The
                ' path is released by the Using block.
                backBrush.Dispose()
                e.Graphics.DrawPath(bgPen, bgPath)
            End Using


        End If
        If MyBase.ShowBorder Then
            Dim borderPen As Pen

            borderPen = normalBorderPen1

            ' The border is drawn after the background so it sits on top, using the full control
            ' bounds and the same shared pen.
            Me.RoundCorner(borderPen, e.Graphics, MyBase.BorderStyle, MyBase.RoundRectRadius, 0, 0, Me.Width, Me.Height)

        End If
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        SetComboBoxLayout()
    End Sub

    Private Sub SetComboBoxLayout()
        ' For a 120x24 control, the inner box sits at (0,1) and is 116 wide and 21 high. This
        ' leaves a strip at the right and bottom where the painted border shows.
        ComboBoxEx1.Location = New System.Drawing.Point(0, 1)
        ComboBoxEx1.Height = MyBase.Height - 3
        ComboBoxEx1.Width = MyBase.Width - 4
    End Sub

    Private Sub ComboBoxEx1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEx1.LostFocus
    End Sub

    Private Sub ComboBoxEx1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEx1.Enter
    End Sub

    Private Sub RoundDropDownList_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter

    End Sub

    Private Sub RoundDropDownList_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
    End Sub


    Private Sub RoundDropDownList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
    End Sub

    Private Sub RoundDropDownList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus

    End Sub

    Private Sub RoundDropDownList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class
