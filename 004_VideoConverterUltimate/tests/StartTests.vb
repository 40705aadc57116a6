Imports System.Reflection

''' <summary>
''' The start: the main window as My.Application opens it (FormMain.Instance, ActivateMe).
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithConvertPageStatusBarAndMenuInTrial()
        Dim main As FormMain = FormMain.Instance
        Try
            ' DoEvents handles the pending messages, so showing and layout have settled before the
            ' checks.
            main.ActivateMe()
            Application.DoEvents()
            Assert.True(main.Visible)
            ' The content panel must hold exactly one convert page.
            Dim page As ConvertTabPage = main.pnlContent.Controls.OfType(Of ConvertTabPage)().Single()
            Assert.True(page.Visible)
            Assert.True(main.tab_convert.IsSelected)
            ' The main window and the page share one status bar object.
            Assert.Same(main.ConvertStatusBar, page.ConvertStatusBar)
            Assert.True(main.ConvertStatusBar.Visible)
            Assert.True(AppInfo.IsTrial)
            Assert.False(AppInfo.IsRegistered)

            ' The menu opens from the header's menu button.
            Dim menuRect As Rectangle = CType(GetType(FormSkinFrameMain).GetMethod("GetMenuButtonRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing), Rectangle)
            ' The centre of the button's rectangle, using integer halves. For example, a rectangle
            ' at 10,5 of size 20×16 gives 20,13.
            Dim center As New Point(menuRect.Left + menuRect.Width \ 2, menuRect.Top + menuRect.Height \ 2)
            ' The screen cursor goes to the same spot that the click event below reports in client
            ' coordinates.
            Cursor.Position = main.PointToScreen(center)
            ' OnMouseClick is run with the button's centre, as a real left click on the header
            ' would.
            TestMedia.Raise(main, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, center.X, center.Y, 0))
            ' MenuMain is not public, so it is read through reflection.
            Dim menu As ContextMenuStrip = CType(GetType(FormMain).GetProperty("MenuMain", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), ContextMenuStrip)
            Assert.True(menu.Visible)
            menu.Close()
        Finally
            ' The main window is hidden, not disposed, whether or not an assert failed.
            main.Hide()
        End Try
    End Sub

End Class
