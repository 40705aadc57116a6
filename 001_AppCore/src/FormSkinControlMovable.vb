''' <summary>
''' Lets a form be dragged by any registered child control. RegisterMovableControl attaches
''' MouseDown and MouseUp. MouseDown records the form position and the cursor's screen point, then
''' attaches MouseMove to the pressed control only. MouseMove shifts the form by the cursor's screen
''' offset until MouseUp detaches it again.
''' </summary>
Public Class FormSkinControlMovable

#Region "Private"

    Private currentControl As Control
    Private savPos As Point = Point.Empty
    Private savPt As Point = Point.Empty

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Detaches MouseMove from a different control that was pressed earlier, so only one control
    ''' drives the drag at a time.
    ''' </summary>
    Private Sub ctrlMouseDown(sender As Object, e As MouseEventArgs)
        Dim ctrl As Control = TryCast(sender, Control)
        If ctrl IsNot Nothing Then
            If currentControl IsNot Nothing AndAlso currentControl IsNot ctrl Then RemoveHandler currentControl.MouseMove, AddressOf ctrlMouseMove

            currentControl = ctrl
            savPos = Me.Location
            savPt = ctrl.PointToScreen(e.Location)
            AddHandler ctrl.MouseMove, AddressOf ctrlMouseMove
        End If
    End Sub

    ''' <summary>
    ''' Uses screen coordinates because the control moves with the form, so its client coordinates
    ''' would hardly change. Example: a form at (100,100) pressed at screen (150,120), with the
    ''' cursor now at (170,130), moves to (120,110).
    ''' </summary>
    Private Sub ctrlMouseMove(sender As Object, e As MouseEventArgs)
        Dim ctrl As Control = TryCast(sender, Control)

        If ctrl IsNot Nothing AndAlso currentControl Is ctrl Then
            Dim cursorOnScreen = ctrl.PointToScreen(e.Location)
            Me.Location = New Point(savPos.X + (cursorOnScreen.X - savPt.X), savPos.Y + (cursorOnScreen.Y - savPt.Y))
        End If
    End Sub

    Private Sub ctrlMouseUp(sender As Object, e As MouseEventArgs)
        Dim ctrl As Control = TryCast(sender, Control)

        If ctrl IsNot Nothing AndAlso ctrl Is currentControl Then
            RemoveHandler ctrl.MouseMove, AddressOf ctrlMouseMove
            currentControl = Nothing
        End If
    End Sub

    Protected Sub RegisterMovableControl(ctrl As Control)
        If ctrl IsNot Nothing Then
            AddHandler ctrl.MouseDown, AddressOf ctrlMouseDown
            AddHandler ctrl.MouseUp, AddressOf ctrlMouseUp
        End If
    End Sub

    Protected Sub UnRegisterMovableControl(ctrl As Control)
        If ctrl IsNot Nothing Then
            RemoveHandler ctrl.MouseDown, AddressOf ctrlMouseDown
            RemoveHandler ctrl.MouseMove, AddressOf ctrlMouseMove
            RemoveHandler ctrl.MouseUp, AddressOf ctrlMouseUp
        End If
    End Sub
End Class
