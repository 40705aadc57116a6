Imports PublicUntility.Helper

Namespace Controls.Custom
    ''' <summary>
    ''' Horizontal track bar with Long values, as the edit, trim and player windows use it for
    ''' sliders and the play position. ValueChanged is raised whenever Value changes; while the user
    ''' drags, ValueChangeEnded follows when the mouse is let go.
    ''' </summary>
    <System.ComponentModel.DefaultEvent("ValueChanged")>
    <System.ComponentModel.DefaultProperty("Value")>
    Public Class CustTrackBar
        Inherits Control

        ''' <summary>
        ''' SettingValue always keeps _value between _minimum and _maximum.
        ''' </summary>
        Private _value As Long
        Private _minimum As Long
        ''' <summary>
        ''' With no settings the range is 0 to 100 and the value 0.
        ''' </summary>
        Private _maximum As Long = 100
        ''' <summary>
        ''' True from a left-button press on the bar until the mouse button is released; only then
        ''' is ValueChangeEnded raised.
        ''' </summary>
        Private _dragging As Boolean

        Public Event ValueChanged As EventHandler(Of DataEventArgs(Of Long))

        Public Event ValueChangeEnded As EventHandler(Of DataEventArgs(Of Long))

        Public Sub New()
            ' UserPaint and AllPaintingInWmPaint leave all drawing to OnPaint; ResizeRedraw
            ' repaints on resize because the track depends on Width and Height.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or
                     ControlStyles.UserPaint, True)
        End Sub

#Region "Range and value"

        Public Property Minimum As Long
            Get
                Return _minimum
            End Get
            Set(value As Long)
                ' A minimum above the maximum pulls the maximum up with it; e.g. range 0 to 100
                ' with value 40, then Minimum = 150 gives range 150 to 150 and value 150, with no
                ' ValueChanged because SettingValue is used.
                _minimum = value
                If _maximum < value Then _maximum = value
                SettingValue(_value)
            End Set
        End Property

        Public Property Maximum As Long
            Get
                Return _maximum
            End Get
            Set(value As Long)
                ' A maximum below the minimum pulls the minimum down; the value is clamped again
                ' in the same way, without raising ValueChanged.
                _maximum = value
                If _minimum > value Then _minimum = value
                SettingValue(_value)
            End Set
        End Property

        ''' <summary>
        ''' Step for the Left and Right keys; LargeChange is the step for PageUp and PageDown.
        ''' </summary>
        Public Property SmallChange As Long = 1

        Public Property LargeChange As Long = 5

        ''' <summary>
        ''' Kept between Minimum and Maximum; a change raises ValueChanged.
        ''' </summary>
        Public Property Value As Long
            Get
                Return _value
            End Get
            Set(value As Long)
                ' The old value is compared after clamping, so setting 500 when the value is
                ' already at the maximum of 100 raises nothing.
                Dim old As Long = _value
                SettingValue(value)
                If _value <> old Then RaiseEvent ValueChanged(Me, New DataEventArgs(Of Long)(_value))
            End Set
        End Property

        ''' <summary>
        ''' Sets Value, kept in range, without raising ValueChanged: for showing a stored setting.
        ''' </summary>
        Public Sub SettingValue(value As Long)
            ' Clamp first to the minimum and then to the maximum; the range setters keep minimum ≤
            ' maximum, so the result always lies within it.
            _value = Math.Min(Math.Max(value, _minimum), _maximum)
            Invalidate()
        End Sub

#End Region

#Region "Look"

        Public Property LineColor As Color = Color.FromArgb(57, 57, 57)

        ''' <summary>
        ''' Size of the thumb.
        ''' </summary>
        Public Property ButtonSize As Size = New Size(6, 18)

        ''' <summary>
        ''' Space kept at each end of the track; the margin used is the larger of this and half the
        ''' thumb width.
        ''' </summary>
        Public Property ButtonMargin As Integer

        Public Property ButtonWidth As Integer

        Public Property SkinImage As Image

        Public Property TrackStyle As Integer

        Public Property TBThumbThickness As Single

        Public Property TBTickFrequency As Integer

        Public Property CMinimum As Integer

        Public Property CMaximum As Integer

        Public Property CSmallChange As Integer

        Public Property CLargeChange As Integer

        Public Property CValue As Integer

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The track is a horizontal line through the vertical middle; the part from its left
            ' end to the thumb is drawn in ForeColor.
            Dim track As Rectangle = TrackBounds()
            Dim thumbX As Integer = ValueToX(_value)
            Using linePen As New Pen(LineColor, 2), passedPen As New Pen(ForeColor, 2), thumbBrush As New SolidBrush(ForeColor)
                e.Graphics.DrawLine(linePen, track.Left, track.Top, track.Right, track.Top)
                e.Graphics.DrawLine(passedPen, track.Left, track.Top, thumbX, track.Top)
                ' The thumb is centred on the value's position and on the line; e.g. a 6×18 thumb
                ' at x 100 on a 30 pixel high bar fills 97,6,6,18.
                e.Graphics.FillRectangle(thumbBrush, thumbX - ButtonSize.Width \ 2, track.Top - ButtonSize.Height \ 2, ButtonSize.Width, ButtonSize.Height)
            End Using
        End Sub

#End Region

#Region "Mouse and keys"

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' Only the left button starts a drag and moves the value; other buttons do nothing
            ' here.
            If e.Button <> MouseButtons.Left Then Return
            _dragging = True
            ' Setting Value on press and on each move raises ValueChanged only when the position
            ' gives a different value.
            Value = XToValue(e.X)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _dragging Then Value = XToValue(e.X)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' A release without a press on this control raises nothing; key changes never raise
            ' ValueChangeEnded.
            If Not _dragging Then Return
            _dragging = False
            RaiseEvent ValueChangeEnded(Me, New DataEventArgs(Of Long)(_value))
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            ' Treating the arrow and page keys as input keys sends them to OnKeyDown instead of
            ' letting them move focus.
            Return keyData = Keys.Left OrElse keyData = Keys.Right OrElse keyData = Keys.PageUp OrElse keyData = Keys.PageDown OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                ' PageDown lowers and PageUp raises the value; each step goes through the Value
                ' setter, so it is clamped and may raise ValueChanged.
                Case Keys.Left : Value -= SmallChange
                Case Keys.Right : Value += SmallChange
                Case Keys.PageDown : Value -= LargeChange
                Case Keys.PageUp : Value += LargeChange
            End Select
        End Sub

        Private Function TrackBounds() As Rectangle
            ' A zero-height rectangle at the vertical middle, inset by the margin on both sides,
            ' at least 1 pixel wide so XToValue never divides by zero; e.g. Width 212 with a 6
            ' pixel thumb and no ButtonMargin gives x 3, width 206.
            Dim margin As Integer = Math.Max(ButtonMargin, ButtonSize.Width \ 2)
            Return New Rectangle(margin, Height \ 2, Math.Max(1, Width - 2 * margin), 0)
        End Function

        ''' <summary>
        ''' Position on the track, e.g. value 50 of 0-100 on a 200 pixel track is its middle.
        ''' </summary>
        Private Function ValueToX(v As Long) As Integer
            Dim track As Rectangle = TrackBounds()
            ' An empty range would divide by zero below, so the thumb stays at the left end.
            If _maximum = _minimum Then Return track.Left
            ' Integer division truncates: value 1 of 0 to 3 on a 200 pixel track gives 200 \ 3 =
            ' 66 pixels from the left end.
            Return track.Left + CInt((v - _minimum) * track.Width \ (_maximum - _minimum))
        End Function

        Private Function XToValue(x As Integer) As Long
            Dim track As Rectangle = TrackBounds()
            ' The position is clamped to the track, so dragging past either end gives the minimum
            ' or the maximum.
            Dim offset As Long = Math.Min(Math.Max(x - track.Left, 0), track.Width)
            ' Math.Round rounds halves to even by default; e.g. range 0 to 100 on a 200 pixel
            ' track, offset 3 gives 1.5, which rounds to 2, while offset 1 gives 0.5, which rounds
            ' to 0.
            Return _minimum + CLng(Math.Round(offset * CDbl(_maximum - _minimum) / track.Width))
        End Function

#End Region

    End Class
End Namespace
