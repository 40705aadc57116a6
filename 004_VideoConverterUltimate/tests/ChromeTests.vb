Imports System.Reflection

''' <summary>
''' The main window's chrome, on a window of its own (FormMainApp, the frame FormMain is built on):
''' its close button asks, exits or hides to the tray, its header moves it, and a dialog over it
''' puts the disable mask between the two.
''' </summary>
Public Class ChromeTests
    Implements IDisposable

    ''' <summary>
    ''' Each setting is captured when the instance is made and put back in Dispose, so a test that
    ''' turns it on does not leave it on for the tests that follow.
    ''' </summary>
    Private ReadOnly _confirm As Boolean = AppSettings.ConfirmOnClose
    Private ReadOnly _toTray As Boolean = AppSettings.CloseToTray
    Private ReadOnly form As New FormMainApp
    ''' <summary>
    ''' Set only by the timer from AnswerCancel when it closes a modal box; a test reads it to learn
    ''' whether closing asked a question.
    ''' </summary>
    Private asked As Boolean

    Public Sub New()
        ' Both settings start off, so a click on the close button exits at once unless a test
        ' turns one of them on first.
        AppSettings.ConfirmOnClose = False
        AppSettings.CloseToTray = False
        ' The window is shown and its messages pumped before any test, so the button rectangles
        ' and the header are read from a laid-out window.
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettings.ConfirmOnClose = _confirm
        AppSettings.CloseToTray = _toTray
        form.Dispose()
    End Sub

    Private Function Rect(ByVal name As String) As Rectangle
        ' Calls a non-public instance method of FormSkinFrameMain, looked up by name, on form; a
        ' name with no such method makes GetMethod return Nothing, and the Invoke then throws.
        Return CType(GetType(FormSkinFrameMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing), Rectangle)
    End Function

    ''' <summary>
    ''' Sends a left-button mouse event (OnMouseDown, OnMouseMove, OnMouseUp) at the centre of rect.
    ''' </summary>
    Private Sub Mouse(ByVal name As String, ByVal rect As Rectangle)
        ' Integer division finds the centre: a rect at (100, 10) sized 31 by 20 gives the point
        ' (115, 20); a zero-sized rect gives its own corner.
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, rect.Left + rect.Width \ 2, rect.Top + rect.Height \ 2, 0)
        TestMedia.Raise(form, name, args)
    End Sub

    Private Sub ClickClose()
        ' Press and release both fall on the close button; the test below shows that a release
        ' elsewhere does nothing.
        Mouse("OnMouseDown", Rect("GetCloseButtonRect"))
        Mouse("OnMouseUp", Rect("GetCloseButtonRect"))
    End Sub

    ''' <summary>
    ''' Answers Cancel (closes it) to the first question a modal message box asks, and notes it.
    ''' </summary>
    Private Function AnswerCancel() As Timer
        ' A Windows Forms timer ticks on the UI thread while the modal box runs its own message
        ' loop, so it can find and close the box that ClickClose is blocked on.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The main window is never modal, so only a dialog shown with
                                   ' ShowDialog matches.
                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If box Is Nothing Then Return
                                   ' Stopping before the close means only the first question gets
                                   ' an answer.
                                   timer.Stop()
                                   asked = True
                                   box.Close()
                               End Sub
        timer.Start()
        ' The caller disposes the timer through Using, which also stops it when no box ever
        ' appears.
        Return timer
    End Function

    <Fact>
    Public Sub ConfirmOnCloseAsksAndCancelKeepsTheWindow()
        AppSettings.ConfirmOnClose = True
        ' ClickClose returns only after the timer closes the question, so asked is already set
        ' when the assertions run.
        Using AnswerCancel()
            ClickClose()
        End Using
        Assert.True(asked)
        Assert.False(form.IsDisposed)
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub CloseToTrayHidesTheWindowAndActivateShowsItAgain()
        AppSettings.CloseToTray = True
        ' With CloseToTray on, the window is hidden, not disposed.
        ClickClose()
        Assert.False(form.IsDisposed)
        Assert.False(form.Visible)
        ' The tray icon's click runs ActivateMe.
        form.ActivateMe()
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub CloseButtonActsOnlyWhereReleasedAndExitsWithoutAsking()
        Using AnswerCancel()
            Mouse("OnMouseDown", Rect("GetCloseButtonRect"))
            ' The release over the minimize button does not close, and the window stays visible.
            Mouse("OnMouseUp", Rect("GetMinButtonRect"))
            Assert.True(form.Visible)
            ' ConfirmOnClose is still off from the constructor, so no box appears, asked stays
            ' False and the window is disposed.
            ClickClose()
        End Using
        Assert.False(asked)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub HeaderButtonsLieApartInTheHeaderFromRightToLeft()
        ' HEADER_HEIGHT is a private shared field of FormSkinFrame; the strip of that height
        ' across the client width is where every button must lie.
        Dim header As Integer = CInt(GetType(FormSkinFrame).GetField("HEADER_HEIGHT", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        ' Indices 0 to 4 are close, maximize, minimize, menu and store.
        Dim rects = {"GetCloseButtonRect", "GetMaxButtonRect", "GetMinButtonRect", "GetMenuButtonRect", "GetStoreButtonRect"}.Select(AddressOf Rect).ToList()
        For i As Integer = 0 To rects.Count - 1
            Assert.False(rects(i).IsEmpty)
            Assert.True(New Rectangle(0, 0, form.ClientSize.Width, header).Contains(rects(i)), rects(i).ToString())
            ' Starting j at i + 1 checks each pair of buttons once.
            For j As Integer = i + 1 To rects.Count - 1
                Assert.False(rects(i).IntersectsWith(rects(j)), rects(i).ToString() & rects(j).ToString())
            Next
        Next
        ' Together the two checks chain store, menu, minimize, maximize and close from left to
        ' right.
        Assert.True(rects(2).Right <= rects(1).Left AndAlso rects(1).Right <= rects(0).Left)
        Assert.True(rects(4).Right <= rects(3).Left AndAlso rects(3).Right <= rects(2).Left)
    End Sub

    <Fact>
    Public Sub DraggingTheHeaderMovesTheWindow()
        Dim start As Point = form.Location
        ' A zero-sized rectangle makes Mouse send exactly (300, 60), a client point taken to lie
        ' in the header.
        Dim header As New Rectangle(300, 60, 0, 0)
        Cursor.Position = form.PointToScreen(header.Location)
        Mouse("OnMouseDown", header)
        ' The move event repeats the same client point, so the window can only follow the 30 by 20
        ' step through the cursor's screen position.
        Cursor.Position += New Size(30, 20)
        Mouse("OnMouseMove", header)
        Mouse("OnMouseUp", header)
        Assert.Equal(start + New Size(30, 20), form.Location)
    End Sub

    <Fact>
    Public Sub DialogPutsTheDisableMaskBetweenItAndTheMainWindow()
        Dim mask As Form = Nothing, maskOwner As Form = Nothing
        Using dialog As New FormSkinFramePop
            ' The handler runs when the dialog is shown and closes it, so ShowDialog returns.
            Dialogs.WhenShown(Of FormSkinFramePop)(Sub(d)
                                                        mask = d.Owner
                                                        maskOwner = mask.Owner
                                                        d.Close()
                                                    End Sub)
            dialog.ShowDialog()
        End Using
        Assert.IsType(Of FormDisableMask)(mask)
        Assert.Same(form, maskOwner)
        ' When the dialog closes, its mask is disposed and the window keeps no mask among its
        ' owned forms.
        Assert.True(mask.IsDisposed)
        Assert.Empty(form.OwnedForms.OfType(Of FormDisableMask)())
    End Sub

End Class
