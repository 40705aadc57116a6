' Shows a draggable, resizable overlay window that ShadowWindow places over a parent control, and
' outlines a target rectangle in it with a dashed white line. TargetRectangle is the shared state.
' Its setter raises TargetRectangleChanged and repaints, OnPaint passes it to PerformPaint as the
' inner area, and each hit-test helper builds its handle boxes from it and EdgeThickness. WndProc
' sends WM_NCHITTEST to WmNcHitTest. That method converts the cursor to client coordinates, tests
' the four corner boxes first and the four edge strips only on a miss, and returns the hit code so
' that Windows resizes the window from that handle. RotateFlip picks which corner and edge map is
' used, and a left-button drag in the client area moves the window by the offset from the press
' point.
Imports System.Drawing.Drawing2D
Imports PublicUntility.EventsPublic
Imports Zenvitor.Infrastructure.NativeMethod
Imports Zenvitor.Infrastructure

Public Class FormPlayerMask : Inherits ShadowWindow

#Region "Fields"

    ''' <summary>
    ''' Occurs when [target rectangle changed].
    ''' </summary>
    Public Event TargetRectangleChanged As EventHandler(Of TargetRectangleChangedEventArgs)
    ''' <summary>
    ''' The _pt mouse down
    ''' </summary>
    Private _ptMouseDown As Point
    ''' <summary>
    ''' RotateFlipType
    ''' </summary>
    Private _rotateFlip As RotateFlipType
    ''' <summary>
    ''' The _b set initial target rectangle
    ''' </summary>
    Private _isSetInitialTargetRectangle As Boolean
    ''' <summary>
    ''' The _rect original bounds
    ''' </summary>
    Private _ptOriginalBounds As RectangleF
    ''' <summary>
    ''' real _targetRectangle
    ''' </summary>
    Private _targetRectangleReal As RectangleF
    ''' <summary>
    ''' The InitialTargetRectangle
    ''' </summary>
    Private _initialTargetRectangle As RectangleF
    ''' <summary>
    ''' The _target rectangle
    ''' </summary>
    <CLSCompliant(False)>
    Protected _targetRectangle As RectangleF
#End Region


#Region "Property"

    ''' <summary>
    ''' Adds two extended window style bits to the ones the base class sets. The base styles are
    ''' kept because the base CreateParams is read first and only Or is applied to it.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Shift binds tighter than Or in Visual Basic, so 4 << 16 becomes &H40000 before both
            ' bits are merged into ExStyle.
            cp.ExStyle = cp.ExStyle Or 4 << 16 Or &H80000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Gets or sets the width of the edge.
    ''' </summary>
    Public Property EdgeThickness As Padding = New Padding(15)

    ''' <summary>
    ''' The Hit Test for the mouse down point.
    ''' </summary>
    <CLSCompliant(False)>
    Protected Property HtMouseDown As NativeMethods.HitTests


    ''' <summary>
    ''' Gets or sets the initial target rectangle.
    ''' </summary>
    Public Overridable Property InitialTargetRectangle As RectangleF
        Get
            Return _initialTargetRectangle
        End Get
        Set(value As RectangleF)
            _initialTargetRectangle = value
            ' The flag is raised only here. An empty rectangle leaves it as it was, so assigning
            ' RectangleF.Empty after a real rectangle keeps it True.
            If Not _initialTargetRectangle.IsEmpty Then
                _isSetInitialTargetRectangle = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the minimum window size.
    ''' </summary>
    Public Property MinSize As Size = New Size(75, 75)


    ''' <summary>
    ''' SetRotateFlip
    ''' </summary>
    Public Property RotateFlip As RotateFlipType
        Get
            Return _rotateFlip
        End Get
        Set(value As RotateFlipType)
            ' The value is only stored and nothing repaints. It takes effect at the next
            ' WM_NCHITTEST, where WmNcHitTest chooses its corner and edge map from it.
            _rotateFlip = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the target rectangle.
    ''' </summary>
    Public Overridable Property TargetRectangle As RectangleF
        Get
            Return _targetRectangle
        End Get
        Set(value As RectangleF)
            ' The old value is captured before the overwrite so the event args can carry both. The
            ' event is raised even when the new rectangle equals the old one.
            Dim oldValue As RectangleF = _targetRectangle
            _targetRectangle = value
            _targetRectangleReal = value
            ' Handlers run before the repaint and already see the new value through
            ' TargetRectangle.
            RaiseEvent TargetRectangleChanged(Me, New TargetRectangleChangedEventArgs(oldValue, _targetRectangle))
            ' Refresh repaints at once, so the dashed outline drawn from OnPaint follows the new
            ' rectangle. The hit-test helpers read the property directly and need no extra step.
            Refresh()
        End Set
    End Property


    Public Property Transparent As Boolean = True
#End Region

    Public Sub New(parentControl As Control)
        ' The parent control goes straight to ShadowWindow; this class keeps no reference to it.
        MyBase.New(parentControl)
    End Sub

    Protected Overrides Sub PerformPaint(g As Graphics, rcOuter As RectangleF, rcInner As RectangleF, Optional scaleX As Single = 1F, Optional scaleY As Single = 1F)
        ' The base drawing runs first, so the dashed outline lands on top of it.
        MyBase.PerformPaint(g, rcOuter, rcInner, scaleX, scaleY)
        ' A dashed line marks the target; the edges around it are the handles.
        Using pen As New Pen(Color.White) With {.DashStyle = DashStyle.Dash}
            ' One is taken off width and height because a one-pixel outline of size w covers w + 1
            ' pixels. With rcInner at X 15 and Width 170, the right line falls on x 184, the last
            ' column inside rcInner.
            g.DrawRectangle(pen, rcInner.X, rcInner.Y, rcInner.Width - 1, rcInner.Height - 1)
        End Using
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The whole client area is the outer rectangle and TargetRectangle the inner one, in the
        ' same client coordinates the hit tests use. The scale arguments keep their default of 1.
        PerformPaint(e.Graphics, ClientRectangle, TargetRectangle)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' The press point is kept in client coordinates, and OnMouseMove measures each drag step
        ' from it.
        _ptMouseDown = e.Location
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        ' The window moves with the cursor, so after each step the cursor is back at the press
        ' point in client coordinates. Pressed at (40, 30) and moved to (45, 28), the window
        ' shifts by (5, -2) and the cursor is again at (40, 30), so the next move measures only
        ' new motion.
        MyBase.OnMouseMove(e)
        ' Dragging inside the frame moves it.
        If e.Button = MouseButtons.Left Then Location += New Size(e.X - _ptMouseDown.X, e.Y - _ptMouseDown.Y)
    End Sub

    ''' <summary>
    ''' Processes a dialog key.
    ''' </summary>
    ''' <param name="keyData">One of the <see cref="Keys"></see> values that represents the key to process.</param>
    ''' <returns>
    ''' true if the key was processed by the control; otherwise, false.
    ''' </returns>
    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        ' Returning True marks the arrow and page keys as handled, so base dialog-key processing
        ' never sees them. Every other key goes to the base implementation.
        Select Case keyData
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown
                'Just ignores the keys
                Return True
            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select
    End Function

    ''' <summary>
    ''' Asks the window to reset the target rectangle.
    ''' </summary>
    Public Sub ResetTargetRectangle()

        ' The rectangle starts at the client origin and takes the current client size, so the
        ' reset depends on how large the window is when it is called.
        Dim r As Rectangle = New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)

        ' Calculate the inner rectangle and update the new area.
        Dim rfOuter As RectangleF = ConvertRectFloat(r)
        ' Only the Left and Top thickness values are passed, negated, as one horizontal and one
        ' vertical amount for shrinking the outer rectangle.
        Dim rfInner As RectangleF = Inflate(rfOuter, -Me.EdgeThickness.Left, -Me.EdgeThickness.Top)

        ' Going through the property raises TargetRectangleChanged and repaints, just as an
        ' outside assignment would.
        Me.TargetRectangle = rfInner
    End Sub

    ''' <summary>
    ''' The Window Procedure.
    ''' </summary>
    ''' <param name="m">The Windows message.</param>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            ' WM_NCHITTEST is answered here; WmNcHitTest passes on only the turns it has no map for.
            Case NativeMethods.WM_NCHITTEST
                WmNcHitTest(m)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

#Region "WndProc"

    ''' <summary>
    ''' WN_NcHitTest
    ''' </summary>
    ''' <param name="m">The Message.</param>
    Private Sub WmNcHitTest(ByRef m As Message)
        ' WM_NCHITTEST carries the cursor position in screen coordinates in LParam. PointToClient
        ' moves it into the client coordinates that TargetRectangle uses.
        Dim x As Integer = NativeMethods.GetXLparam(m.LParam)
        Dim y As Integer = NativeMethods.GetYLparam(m.LParam)
        Dim pt As Point = PointToClient(New Point(x, y))
        Dim hTest As NativeMethods.HitTests = Nothing
        Select Case Me.RotateFlip
            Case RotateFlipType.RotateNoneFlipNone
                hTest = TestCornerNormal(pt)
                ' Hit a corner? Found it...
                If hTest <> NativeMethods.HitTests.Nowhere Then
                    ' The size check compares against the MinimumSize property, not MinSize, and
                    ' needs width and height both equal. A matching handle makes the method return
                    ' without writing m.Result and without calling the base WndProc, so that
                    ' handle is not reported.
                    If Me.Size = Me.MinimumSize Then
                        ' In the normal map, the two right-hand corner boxes are held back at that
                        ' size.
                        If hTest = NativeMethods.HitTests.RightTop Then Exit Sub
                        If hTest = NativeMethods.HitTests.RightBottom Then Exit Sub
                    End If
                End If

                ' Not in a corner. Let's look for an edge...
                If hTest = NativeMethods.HitTests.Nowhere Then
                    ' Edges are tested only when no corner box held the point.
                    hTest = TestEdgeNormal(pt)
                    ' At minimum size the normal map holds back the Right, Left and Bottom strips,
                    ' so Top is the one edge still answered.
                    If Me.Size = Me.MinimumSize Then
                        If hTest = NativeMethods.HitTests.Right Then Exit Sub
                        If hTest = NativeMethods.HitTests.LeftTop Then Exit Sub
                        If hTest = NativeMethods.HitTests.Left Then Exit Sub
                        If hTest = NativeMethods.HitTests.Bottom Then Exit Sub
                    End If
                End If
                ' The hit code, or the zero value when nothing was hit, becomes the message
                ' result. A side or corner code lets Windows run its own resize from that handle.
                m.Result = CType(hTest, System.IntPtr)
            Case RotateFlipType.Rotate180FlipXY
                hTest = TestCornerRotate180FlipXY(pt)
                ' Hit a corner? Found it...
                If hTest <> NativeMethods.HitTests.Nowhere Then
                    If Me.Size = Me.MinimumSize Then
                        If hTest = NativeMethods.HitTests.LeftBottom Then Exit Sub
                        If hTest = NativeMethods.HitTests.LeftTop Then Exit Sub
                    End If
                End If

                ' Not in a corner. Let's look for an edge...
                If hTest = NativeMethods.HitTests.Nowhere Then
                    hTest = TestEdgeRotate180FlipXY(pt)
                    If Me.Size = Me.MinimumSize Then
                        If hTest = NativeMethods.HitTests.RightBottom Then Exit Sub
                        If hTest = NativeMethods.HitTests.Right Then Exit Sub
                        If hTest = NativeMethods.HitTests.Top Then Exit Sub
                        If hTest = NativeMethods.HitTests.RightTop Then Exit Sub
                    End If
                End If
                m.Result = CType(hTest, System.IntPtr)
            ' In RotateFlipType, Rotate180FlipNone shares its value with RotateNoneFlipXY, so both
            ' settings select this branch.
            Case RotateFlipType.Rotate180FlipNone
                hTest = TestCornerRotate180FlipNone(pt)
                ' Hit a corner? Found it...
                If hTest <> NativeMethods.HitTests.Nowhere Then
                    ' At minimum size this map holds back LeftTop and RightTop, which it gives to
                    ' the bottom-right and bottom-left boxes.
                    If Me.Size = Me.MinimumSize Then
                        If hTest = NativeMethods.HitTests.LeftTop Then Exit Sub
                        If hTest = NativeMethods.HitTests.RightTop Then Exit Sub
                    End If
                End If

                ' Not in a corner. Let's look for an edge...
                If hTest = NativeMethods.HitTests.Nowhere Then
                    ' The left strip answers Right and the top strip answers Bottom. At minimum
                    ' size the Left and Right answers are held back, while Top and Bottom still
                    ' pass.
                    hTest = TestEdgeRotate180FlipNone(pt)
                    If Me.Size = Me.MinimumSize Then
                        If hTest = NativeMethods.HitTests.LeftTop Then Exit Sub
                        If hTest = NativeMethods.HitTests.LeftBottom Then Exit Sub
                        If hTest = NativeMethods.HitTests.Left Then Exit Sub
                        If hTest = NativeMethods.HitTests.Right Then Exit Sub
                    End If
                End If
                m.Result = CType(hTest, System.IntPtr)
            ' Any other RotateFlip value, including the 90 and 270 degree turns, has no map of its
            ' own, so the base WndProc answers.
            Case Else
                MyBase.WndProc(m)
        End Select

    End Sub

#End Region

#Region "TestRegion"
    ''' <summary>
    ''' Tests the corner
    ''' RotateFlipType.RotateNoneFlipNone
    ''' </summary>
    ''' <param name="pt">The point to test.</param>
    ''' <returns>The HitTest</returns>
    ''' <remarks>
    ''' </remarks>
    Private Function TestCornerNormal(pt As Point) As NativeMethods.HitTests
        ' Returns the resize code for the corner box holding pt, checked top-left, top-right,
        ' bottom-left, then bottom-right. When boxes overlap on a narrow frame, the first match
        ' wins.
        Dim target As RectangleF = Nothing
        target = Me.TargetRectangle
        ' Each corner box spans the edge band plus 10 pixels, so it reaches 10 pixels into the
        ' target past the band and is larger than the edge strips are thick.
        Dim widthCorner As Single = Me.EdgeThickness.Left + 10
        Dim heightCorner As Single = Me.EdgeThickness.Top + 10

        ' rcBounds is the target grown by the edge thickness on every side. With the default
        ' thickness of 15 and a target at (15, 15, 170, 120), rcBounds is (0, 0, 200, 150), and
        ' the corner boxes are 25 by 25 at (0, 0), (175, 0), (0, 125) and (175, 125).
        Dim rcBounds As RectangleF = New RectangleF(target.Left - Me.EdgeThickness.Left, target.Top - Me.EdgeThickness.Top,
                                                          target.Width + Me.EdgeThickness.Horizontal,
                                                          target.Height + Me.EdgeThickness.Vertical)

        Dim rc As RectangleF = New RectangleF(rcBounds.Left, rcBounds.Top, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.LeftTop

        rc = New RectangleF(rcBounds.Right - widthCorner, rcBounds.Top, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.RightTop

        rc = New RectangleF(rcBounds.Left, rcBounds.Bottom - heightCorner, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.LeftBottom

        rc = New RectangleF(rcBounds.Right - widthCorner, rcBounds.Bottom - heightCorner, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.RightBottom

        ' When no box contains pt, the zero value of HitTests is returned.
        Return Nothing
    End Function

    ''' <summary>
    ''' The box layout, test order and codes all match TestCornerNormal; for this turn only the edge
    ''' test and the held-back handles differ.
    ''' </summary>
    Private Function TestCornerRotate180FlipXY(pt As Point) As NativeMethods.HitTests
        Dim target As RectangleF = Nothing
        target = Me.TargetRectangle
        Dim widthCorner As Single = Me.EdgeThickness.Left + 10
        Dim heightCorner As Single = Me.EdgeThickness.Top + 10

        Dim rcBounds As RectangleF = New RectangleF(target.Left - Me.EdgeThickness.Left, target.Top - Me.EdgeThickness.Top,
                                                          target.Width + Me.EdgeThickness.Horizontal,
                                                          target.Height + Me.EdgeThickness.Vertical)

        Dim rc As RectangleF = New RectangleF(rcBounds.Left, rcBounds.Top, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.LeftTop

        rc = New RectangleF(rcBounds.Right - widthCorner, rcBounds.Top, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.RightTop

        rc = New RectangleF(rcBounds.Left, rcBounds.Bottom - heightCorner, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.LeftBottom

        rc = New RectangleF(rcBounds.Right - widthCorner, rcBounds.Bottom - heightCorner, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.RightBottom


        Return Nothing
    End Function

    ''' <summary>
    ''' Same boxes and order as TestCornerNormal, but each box returns the code of the diagonally
    ''' opposite corner. For example, the box at the top left of the frame answers RightBottom.
    ''' </summary>
    Private Function TestCornerRotate180FlipNone(pt As Point) As NativeMethods.HitTests
        Dim target As RectangleF = Nothing
        target = Me.TargetRectangle
        Dim widthCorner As Single = Me.EdgeThickness.Left + 10
        Dim heightCorner As Single = Me.EdgeThickness.Top + 10

        Dim rcBounds As RectangleF = New RectangleF(target.Left - Me.EdgeThickness.Left, target.Top - Me.EdgeThickness.Top,
                                                          target.Width + Me.EdgeThickness.Horizontal,
                                                          target.Height + Me.EdgeThickness.Vertical)

        Dim rc As RectangleF = New RectangleF(rcBounds.Left, rcBounds.Top, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.RightBottom

        rc = New RectangleF(rcBounds.Right - widthCorner, rcBounds.Top, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.LeftBottom

        rc = New RectangleF(rcBounds.Left, rcBounds.Bottom - heightCorner, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.RightTop

        rc = New RectangleF(rcBounds.Right - widthCorner, rcBounds.Bottom - heightCorner, widthCorner, heightCorner)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.LeftTop

        Return Nothing
    End Function

    ''' <summary>
    ''' Tests the Edge
    ''' RotateFlipType.RotateNoneFlipNone
    ''' </summary>
    ''' <param name="pt">The point to test.</param>
    ''' <returns>The HitTest</returns>
    Private Function TestEdgeNormal(pt As Point) As NativeMethods.HitTests
        ' Each side strip is one edge thick and runs between the corner boxes, and so do the top
        ' and bottom strips. With rcBounds (0, 0, 200, 150) and thickness 15, the left strip is
        ' (0, 25, 15, 100), the right (185, 25, 15, 100), the top (25, 0, 150, 15) and the bottom
        ' (25, 135, 150, 15).
        Dim target As RectangleF = Nothing
        target = Me.TargetRectangle
        Dim widthCorner As Single = Me.EdgeThickness.Left + 10
        Dim heightCorner As Single = Me.EdgeThickness.Top + 10

        Dim rcBounds As RectangleF = New RectangleF(target.Left - Me.EdgeThickness.Left, target.Top - Me.EdgeThickness.Top,
                                                          target.Width + Me.EdgeThickness.Horizontal,
                                                          target.Height + Me.EdgeThickness.Vertical)

        ' When rcBounds is shorter than twice the corner height, the strip height is negative and
        ' Contains never matches, so the side strips vanish. A height of 40 gives 40 - 50 = -10.
        Dim rc As RectangleF = New RectangleF(rcBounds.Left, rcBounds.Top + heightCorner,
                                                    Me.EdgeThickness.Left,
                                                    rcBounds.Height - (2 * heightCorner))
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Left

        rc = New RectangleF(rcBounds.Right - Me.EdgeThickness.Left, rcBounds.Top + heightCorner,
                                  Me.EdgeThickness.Left,
                                  rcBounds.Height - (2 * heightCorner))
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Right

        ' In the same way, a frame narrower than 2 * widthCorner leaves no top or bottom strip,
        ' and only the corner boxes remain.
        rc = New RectangleF(rcBounds.Left + widthCorner, rcBounds.Top,
                                  rcBounds.Width - (2 * widthCorner), Me.EdgeThickness.Top)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Top

        rc = New RectangleF(rcBounds.Left + widthCorner, rcBounds.Bottom - Me.EdgeThickness.Top,
                                  rcBounds.Width - (2 * widthCorner), Me.EdgeThickness.Top)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Bottom

        ' A point in none of the four strips falls through to the zero value.
        Return Nothing
    End Function


    ''' <summary>
    ''' Same strips as TestEdgeNormal, with left and right swapped and top and bottom swapped; this
    ''' is also the map TestEdgeRotate180FlipNone uses.
    ''' </summary>
    Private Function TestEdgeRotate180FlipXY(pt As Point) As NativeMethods.HitTests
        Dim target As RectangleF = Nothing
        target = Me.TargetRectangle
        Dim widthCorner As Single = Me.EdgeThickness.Left + 10
        Dim heightCorner As Single = Me.EdgeThickness.Top + 10

        Dim rcBounds As RectangleF = New RectangleF(target.Left - Me.EdgeThickness.Left, target.Top - Me.EdgeThickness.Top,
                                                          target.Width + Me.EdgeThickness.Horizontal,
                                                          target.Height + Me.EdgeThickness.Vertical)

        Dim rc As RectangleF = New RectangleF(rcBounds.Left, rcBounds.Top + heightCorner,
                                                    Me.EdgeThickness.Left,
                                                    rcBounds.Height - (2 * heightCorner))
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Right

        rc = New RectangleF(rcBounds.Right - Me.EdgeThickness.Left, rcBounds.Top + heightCorner,
                                  Me.EdgeThickness.Left,
                                  rcBounds.Height - (2 * heightCorner))
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Left

        rc = New RectangleF(rcBounds.Left + widthCorner, rcBounds.Top,
                                  rcBounds.Width - (2 * widthCorner), Me.EdgeThickness.Top)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Bottom

        rc = New RectangleF(rcBounds.Left + widthCorner, rcBounds.Bottom - Me.EdgeThickness.Top,
                                  rcBounds.Width - (2 * widthCorner), Me.EdgeThickness.Top)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Top

        Return Nothing
    End Function

    ''' <summary>
    ''' Same strips as TestEdgeNormal, with left and right swapped and top and bottom swapped, as
    ''' TestCornerRotate180FlipNone swaps the corners.
    ''' </summary>
    Private Function TestEdgeRotate180FlipNone(pt As Point) As NativeMethods.HitTests
        Dim target As RectangleF = Nothing
        target = Me.TargetRectangle
        Dim widthCorner As Single = Me.EdgeThickness.Left + 10
        Dim heightCorner As Single = Me.EdgeThickness.Top + 10

        Dim rcBounds As RectangleF = New RectangleF(target.Left - Me.EdgeThickness.Left, target.Top - Me.EdgeThickness.Top,
                                                          target.Width + Me.EdgeThickness.Horizontal,
                                                          target.Height + Me.EdgeThickness.Vertical)

        Dim rc As RectangleF = New RectangleF(rcBounds.Left, rcBounds.Top + heightCorner,
                                                    Me.EdgeThickness.Left,
                                                    rcBounds.Height - (2 * heightCorner))
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Right

        rc = New RectangleF(rcBounds.Right - Me.EdgeThickness.Left, rcBounds.Top + heightCorner,
                                  Me.EdgeThickness.Left,
                                  rcBounds.Height - (2 * heightCorner))
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Left

        rc = New RectangleF(rcBounds.Left + widthCorner, rcBounds.Top,
                                  rcBounds.Width - (2 * widthCorner), Me.EdgeThickness.Top)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Bottom

        rc = New RectangleF(rcBounds.Left + widthCorner, rcBounds.Bottom - Me.EdgeThickness.Top,
                                  rcBounds.Width - (2 * widthCorner), Me.EdgeThickness.Top)
        If rc.Contains(pt) Then Return NativeMethods.HitTests.Top

        ' A miss returns the zero value, which WmNcHitTest writes to m.Result because none of its
        ' held-back codes match it.
        Return Nothing
    End Function

#End Region

End Class
