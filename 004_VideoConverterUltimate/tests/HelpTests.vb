''' <summary>
''' The help menu's links and the program's message box.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub HelpAndBuyLinksResolveWithoutFixedAddresses()
        ' Both the feedback link and the buy link must parse as absolute URIs. Their scheme must
        ' start with "http", so http and https both pass, and their host must be a DNS name rather
        ' than an IP address.
        For Each link In {Config.UrlFeedback, AppCore.BuyInfo.GetBuyNowUrl()}
            Dim uri As Uri = Nothing
            ' The link itself is the failure message, so a failing run shows which of the two
            ' links did not parse.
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
            ' The closure that clicks runs later, inside Show's modal loop, so it reads this
            ' per-pass copy of the answer.
            Dim pressed = answer
            ' WhenShown is armed before Show, because Show blocks until a button ends the box. The
            ' cast to RoundButton gives access to PerformClick.
            Dialogs.WhenShown(Of FormMsgBox)(Sub(box) CType(If(pressed = DialogResult.OK, box.btnOK, box.btnCancel), RoundButton).PerformClick())
            ' Show hands back the DialogResult of whichever button was clicked, so OK and Cancel
            ' must each come back unchanged.
            Assert.Equal(answer, FormMsgBox.Show("Exit?", "Caption", MessageBoxButtons.OKCancel, MessageBoxIcon.Question))
        Next
        ' A long message gets a label that holds all its lines, above the buttons.
        Dim text = String.Join(" ", Enumerable.Repeat("A long message that wraps over many lines.", 12))
        ' These are filled in by the callback while the box is open and are only read after Show
        ' has returned.
        Dim needed As Size, label As Rectangle, buttonsTop As Integer
        Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                             label = box.lbMessage.Bounds
                                             buttonsTop = box.pnlButtons.Top
                                             Using g = box.lbMessage.CreateGraphics()
                                                 ' Measuring at the label's own width wraps the text
                                                 ' the way the label does. Ceiling rounds the height
                                                 ' up, so a fractional line still counts.
                                                 needed = Size.Ceiling(g.MeasureString(text, box.lbMessage.Font, label.Width))
                                             End Using
                                             ' Without this click the modal loop never ends and
                                             ' Show never returns.
                                             box.btnOK.PerformClick()
                                         End Sub)
        FormMsgBox.Show(text, "Caption", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' Twelve repeats wrap over many lines, and the label must be tall enough for all of them.
        Assert.InRange(needed.Height, 1, label.Height)
        Assert.True(label.Bottom <= buttonsTop)
    End Sub

    <Fact>
    Public Sub RemovingAFileAsksFirstWhenConfirmOnDeleteIsSet()
        ' ConfirmOnDelete is a global setting, so its value is kept here and restored in Finally
        ' for the other tests.
        Dim confirm = AppSettings.ConfirmOnDelete
        AppSettings.ConfirmOnDelete = True
        Try
            Using row As New ConvertItem
                Dim deleted As Integer
                AddHandler row.DeleteItem, Sub() deleted += 1
                ' Cancel comes first and OK second. Only the OK answer lets DeleteItem fire, so
                ' the count must end at exactly 1.
                For Each answer In {DialogResult.Cancel, DialogResult.OK}
                    Dim pressed = answer
                    Dialogs.WhenShown(Of FormMsgBox)(Sub(box) CType(If(pressed = DialogResult.OK, box.btnOK, box.btnCancel), RoundButton).PerformClick())
                    ' Each click opens the confirm box, which the WhenShown armed just above
                    ' answers.
                    TestMedia.Click(row.btnRemove)
                Next
                Assert.Equal(1, deleted)
            End Using
        Finally
            AppSettings.ConfirmOnDelete = confirm
        End Try
    End Sub

End Class
