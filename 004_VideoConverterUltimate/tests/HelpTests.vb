Imports System.Reflection

''' <summary>
''' The help menu's links and the program's message box.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub HelpAndBuyLinksResolveWithoutFixedAddresses()
        For Each link In {Config.UrlFeedback, AppCore.BuyInfo.GetBuyNowUrl()}
            Dim uri As Uri = Nothing
            Assert.True(Uri.TryCreate(link, UriKind.Absolute, uri), link)
            Assert.StartsWith("http", uri.Scheme)
            Assert.Equal(UriHostNameType.Dns, uri.HostNameType)
        Next
        ' The store is not part of this project: the buy link points at this machine.
        Assert.Equal("localhost", New Uri(AppCore.BuyInfo.GetBuyNowUrl()).Host)
    End Sub

    <Fact>
    Public Sub MessageBoxAsksAndAnswersWithTheButtonPressed()
        For Each answer In {DialogResult.OK, DialogResult.Cancel}
            Dim pressed = answer
            Dialogs.WhenShown(Of FormMsgBox)(Sub(box) CType(If(pressed = DialogResult.OK, box.btnOK, box.btnCancel), RoundButton).PerformClick())
            Assert.Equal(answer, FormMsgBox.Show("Exit?", "Caption", MessageBoxButtons.OKCancel, MessageBoxIcon.Question))
        Next
    End Sub

    <Fact>
    Public Sub RemovingAFileAsksFirstWhenConfirmOnDeleteIsSet()
        Dim confirm = AppSettings.ConfirmOnDelete
        AppSettings.ConfirmOnDelete = True
        Try
            Using row As New ConvertItem
                Dim deleted As Integer
                AddHandler row.DeleteItem, Sub() deleted += 1
                For Each answer In {DialogResult.Cancel, DialogResult.OK}
                    Dim pressed = answer
                    Dialogs.WhenShown(Of FormMsgBox)(Sub(box) CType(If(pressed = DialogResult.OK, box.btnOK, box.btnCancel), RoundButton).PerformClick())
                    Dialogs.Click(row.btnRemove)
                Next
                Assert.Equal(1, deleted)
            End Using
        Finally
            AppSettings.ConfirmOnDelete = confirm
        End Try
    End Sub

End Class

''' <summary>
''' Answers modal dialogs for the tests.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' Runs answer on the first visible dialog of type T once one shows, inside the modal loop of
    ''' the call that opens it.
    ''' </summary>
    Friend Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Clicks control the way a mouse click does, for controls without PerformClick.
    ''' </summary>
    Friend Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

End Module
