' Provides a custom-drawn horizontal progress bar control that paints a background image or light
' grey fill, then a foreground image or red fill whose width follows Value within the MinValue to
' MaxValue range. When CanChangeProgressByMouse allows it, mouse handlers turn the pointer's X
' position into a value scaled to MaxValue over Width minus ElementOffset_X and store it in
' ValueTemp. Mouse moves report that value through DragValueChanged, using
' ProgressDragValueChangedEventArgs. Mouse and Enabled changes call Invalidate, so OnPaint redraws
' from the current property state. On Load, the button images are assigned from Resources_Arrow
' before the element offset is normalized.
Imports System.ComponentModel

<DefaultEvent("DragValueChanged")> _
Partial Public Class GProgressBar
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
        ' UserPaint with AllPaintingInWmPaint lets OnPaint do all the drawing.
        ' OptimizedDoubleBuffer avoids flicker on the frequent Invalidate calls from the mouse
        ' handlers, and ResizeRedraw repaints when the control is resized.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    ''' <summary>
    ''' Carries one value to DragValueChanged handlers; it is set only in the constructor and
    ''' exposed read-only, so every handler sees the same number.
    ''' </summary>
    Public Class ProgressDragValueChangedEventArgs
        Inherits System.EventArgs
        Private _newValue As Long

        Public Sub New(ByVal value As Long)
            MyBase.New()
            Me._newValue = value
        End Sub
        Public ReadOnly Property NewValue() As Long
            Get
                Return Me._newValue
            End Get
        End Property
    End Class


    ''' <summary>
    ''' Has the same sender-and-args shape as EventHandler, but with typed args, so handlers read
    ''' NewValue without casting.
    ''' </summary>
    Public Delegate Sub DragValueChangedHandler(ByVal sender As Object, ByVal e As ProgressDragValueChangedEventArgs)



    ''' <summary>
    ''' Has an EventHandler-compatible signature, so it can be attached to any change event that
    ''' only needs a repaint.
    ''' </summary>
    Protected Sub BtnRectangleChanged(ByVal sender As Object, ByVal e As EventArgs)

        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Repaints so the control's look follows the new Enabled state.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' The base call sits inside the If, so the control's public MouseDown event fires only while
    ''' mouse changes are allowed.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)


        If Me.CanChangeProgressByMouse Then


            ' A press on the value button only marks the button as held; a press elsewhere on the
            ' bar jumps the value to the clicked position.
            If Me.ValueBtnRectangle.Contains(e.Location) Then

                Me.IsMouseDown_btn = True

            Else


                ' Scales X to the range 0 to MaxValue. For example, with MaxValue 100, Width 200,
                ' ElementOffset_X 0 and X 50, this gives 100 * 50 / 200 = 25. It needs Width
                ' greater than ElementOffset_X.
                Me.ValueTemp = Me.MaxValue * e.X / (Me.Width - Me.ElementOffset_X)


            End If

            Me.Invalidate()
            MyBase.OnMouseDown(e)


        End If
    End Sub

    ''' <summary>
    ''' Records hover state, which OnMouseMove requires before it reports drag values. MouseEnter
    ''' subscribers are notified only when mouse changes are allowed.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        If Me.CanChangeProgressByMouse Then
            Me._isMouseEnter = True
            MyBase.OnMouseEnter(e)
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the hover flag stops OnMouseMove from raising DragValueChanged once the pointer
    ''' leaves.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If Me.CanChangeProgressByMouse Then
            Me._isMouseEnter = False
            MyBase.OnMouseLeave(e)
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every move over the control while hovering, whether or not a button is pressed, so
    ''' DragValueChanged can fire for plain hovering too.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.CanChangeProgressByMouse AndAlso Me._isMouseEnter Then
            ' Uses the same scaling as OnMouseDown and OnMouseUp, but reads the backing fields
            ' instead of the properties.
            Me.ValueTemp = Me._maxValue * e.X / (Me.Width - Me._elementOffset_x)
            ' Handlers get the ValueTemp property's value at this moment, wrapped in a new args
            ' object for each move.
            RaiseEvent DragValueChanged(Me, New ProgressDragValueChangedEventArgs(Me.ValueTemp))
            MyBase.OnMouseMove(e)
        End If
    End Sub

    ''' <summary>
    ''' Clears both pressed flags before the final position is scaled, so a later move starts with
    ''' no button held.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.CanChangeProgressByMouse Then
            Me._isMouseDown = False
            Me.IsMouseDown_btn = False
            ' Takes the release position as the value, with the same MaxValue / (Width -
            ' ElementOffset_X) scaling as a click.
            Me.ValueTemp = Me.MaxValue * e.X / (Me.Width - Me.ElementOffset_X)
            MyBase.OnMouseUp(e)
        End If
    End Sub


    ''' <summary>
    ''' The images must be set before SetElementOffset, because that method only acts when the
    ''' default button image is present.
    ''' </summary>
    Private Sub PlayProgressBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetBtnImage()
        Me.SetElementOffset()
    End Sub
    Private _canChangeProgressByMouse As Boolean
    Private _mouseDownLocationX As Integer
    Private _mouseDownValue As Long

    Private _alwayChangeValue As Boolean
    Private _alwayShowProgressBtn As Boolean


    Private _foreImage As Bitmap

    Private _isMouseDown, _isMouseDown_btn As Boolean
    Private _isMouseEnter, _isMouseEnter_btn As Boolean
    Private _maxValue As Long

    Private _minValue As Integer


    Private _progressBackImage As Bitmap
    Private _progressHeight As Integer
    Private _progressWidth As Integer
    Private _value As Long

    Private _valueBtnColor As Color


    Private _valueBtnImage As Bitmap

    Private _valueBtnRectangle As Rectangle

    Private _valueImageBtnDefault As Bitmap

    Private _valueImageBtnDisabled As Bitmap

    Private _valueImageBtnDown As Bitmap

    Private _valueImageBtnOn As Bitmap

    Private _valueTemp As Long

    Public Property AlwayChangeValue() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property AlwayShowProgressBtn() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property CanChangeProgressByMouse() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property ElementOffset_X() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property


    <Category("Shape"), DefaultValue(True), Browsable(True), Description("Progress that has been desired picture")> _
    Public Property ForeImage() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    Private Property IsMouseDown_btn() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Private Property IsMouseEnter_btn() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    <System.ComponentModel.DefaultValue(100), Browsable(True), Category("Progress"), Description("Progress maximum")> _
    Public Property MaxValue() As Long
        Get
            Return 0
        End Get
        Set(ByVal value As Long)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0), Browsable(True), Category("Progress"), Description("Progress Min")> _
    Public ReadOnly Property MinValue() As Integer
        Get
            Return 0
        End Get
    End Property

    <Category("Shape"), DefaultValue(True), Browsable(True), Description("Unfinished progress needs pictures")> _
    Public Property ProgressBackImage() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    Public Property ProgressHeight() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Public Property ProgressWidth() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    <Category("Progress"), DefaultValue(0), Browsable(True), Description("Current progress value")> _
    Public Property Value() As Long
        Get
            Return 0
        End Get
        Set(ByVal value As Long)

        End Set
    End Property

    <Browsable(True), Category("Shape"), Description("Progress button color"), DefaultValue(True)> _
    Public Property ValueBtnColor() As Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    Public Property ValueBtnImage() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    Public Property ValueBtnRectangle() As Rectangle
        Get
            Return Nothing
        End Get
        Set(ByVal value As Rectangle)

        End Set
    End Property

    <Category("Shape"), DefaultValue(True), Browsable(True), Description("Progress button image (default)")> _
    Public Property ValueImageBtnDefault() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    <Category("Shape"), DefaultValue(True), Browsable(True), Description("Progress button image (disabled)")> _
    Public Property ValueImageBtnDisabled() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    <Category("Shape"), DefaultValue(True), Browsable(True), Description("Progress button picture (mouse button pressed)")> _
    Public Property ValueImageBtnDown() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    <Category("Shape"), DefaultValue(True), Browsable(True), Description("Progress button image (a button on the mouse)")> _
    Public Property ValueImageBtnOn() As Bitmap
        Get
            Return Nothing
        End Get
        Set(ByVal value As Bitmap)

        End Set
    End Property

    Private Property ValueTemp() As Long
        Get
            Return 0
        End Get
        Set(ByVal value As Long)

        End Set
    End Property


    Private _elementOffset_x As Integer


    Private _elementOffset_y As Integer

    ''' <summary>
    ''' Property value change event
    ''' </summary>
    <Browsable(True), Description("Property value change event")> Public Event ValueChanged As EventHandler

    ''' <summary>
    ''' Progress Drag the current progress value change event
    ''' </summary>
    <Browsable(True), Description("Progress Drag the current progress value change event")> Public Event DragValueChanged As DragValueChangedHandler

    ''' <summary>
    ''' Both branches draw the background first and the foreground second, then call the base
    ''' OnPaint so Paint subscribers draw on top.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)


        ' An empty range cannot be used as a divisor in the width formula below, so this branch
        ' draws the foreground over the full control instead.
        If Me.MinValue = Me.MaxValue Then

            If Not Me.ProgressBackImage Is Nothing Then
                e.Graphics.DrawImage(Me.ProgressBackImage, 0, 0, Me.Width, Me.Height)
            Else
                ' Clear fills the whole surface, so in this branch a missing ForeImage means the
                ' red Clear below replaces whatever background was drawn here.
                e.Graphics.Clear(Color.FromArgb(&HEE, &HEE, &HEE))
            End If

            If Not Me.ForeImage Is Nothing Then
                e.Graphics.DrawImage(Me.ForeImage, 0, 0, Me.Width, Me.Height)
            Else
                e.Graphics.Clear(Color.FromArgb(255, 0, 0))
            End If


            MyBase.OnPaint(e)

        Else

            ' Gives the filled width in pixels. For example, with Width 200, MinValue 0, MaxValue
            ' 100 and Value 25, this gives 200 / 100 * 25 = 50. CInt rounds the result to a whole
            ' number.
            Dim w As Integer = CInt(Me.Width * 1 / (Me.MaxValue - Me.MinValue) * (Me.Value - Me.MinValue))
            If Not Me.ProgressBackImage Is Nothing Then
                e.Graphics.DrawImage(Me.ProgressBackImage, 0, 0, Me.Width, Me.Height)
            Else
                e.Graphics.Clear(Color.FromArgb(&HEE, &HEE, &HEE))
            End If

            If Not Me.ForeImage Is Nothing Then
                ' ElementOffset_X widens the filled part beyond the proportional width, matching
                ' the offset subtracted in the mouse scaling.
                e.Graphics.DrawImage(Me.ForeImage, 0, 0, w + Me.ElementOffset_X, Me.Height)
            Else
                ' Using disposes the brush after each paint, so repeated Invalidate calls create
                ' no lasting GDI objects.
                Using foreBrush As New SolidBrush(Color.FromArgb(255, 0, 0))
                    e.Graphics.FillRectangle(foreBrush, 0, 0, w + Me.ElementOffset_X, Me.Height)
                End Using
            End If

            MyBase.OnPaint(e)
        End If

    End Sub


    ''' <summary>
    ''' Loads all four button states from the Resources_Arrow resources; the control calls it only
    ''' from its Load handler.
    ''' </summary>
    Private Sub SetBtnImage()
        Me.ValueImageBtnDefault = Resources_Arrow.progress_btn_default
        Me.ValueImageBtnDisabled = Resources_Arrow.progress_btn_disabled
        Me.ValueImageBtnOn = Resources_Arrow.progress_btn_on
        Me.ValueImageBtnDown = Resources_Arrow.progress_btn_down

    End Sub
    ''' <summary>
    ''' Keeps ElementOffset_X at zero or above, but only when a default button image exists.
    ''' </summary>
    Private Sub SetElementOffset()
        If Not Me.ValueImageBtnDefault Is Nothing Then
            ' A negative offset would shrink the filled width in OnPaint and enlarge the divisor
            ' in the mouse scaling, so it is reset to 0.
            If Me.ElementOffset_X < 0 Then
                Me.ElementOffset_X = 0
            End If

        End If
    End Sub
End Class
