Imports Controls.GControl

''' <summary>
''' The picker as the program's screens use it (GImageComboBox, ImageComboBoxSubtitleStyles), run
''' under Xvfb.
''' </summary>
Public Class GComboBoxTests

    ''' <summary>
    ''' Adds the items in order to a 120×26 combo; the first item added becomes the selection.
    ''' </summary>
    Private Shared Function NewCombo(ParamArray items As String()) As GComboBox(Of String)
        Dim combo As New GComboBox(Of String) With {.Size = New Size(120, 26)}
        For Each item In items
            combo.Items.Add(item)
        Next
        Return combo
    End Function

    ''' <summary>
    ''' Shows the combo on a form; OnCreateControl then builds its button, the only child.
    ''' </summary>
    Private Shared Function ShowOn(form As Form, combo As GComboBox(Of String)) As GImageButtonRound
        ' The combo is added before Show so that its button exists once DoEvents has let the form
        ' finish showing; Controls(0) is then cast, which throws if the first child is not a
        ' GImageButtonRound.
        form.Controls.Add(combo)
        form.Show()
        Application.DoEvents()
        Return DirectCast(combo.Controls(0), GImageButtonRound)
    End Function

    Private Shared Sub Press(button As GImageButtonRound)
        ' Raises the button's MouseDown directly, as a single left click at 5,5, without real
        ' mouse input; DoEvents then lets the popup open or close.
        button.InvokeMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SelectingAnItemRaisesItsChangeEventsAfterTheTextFollows()
        Using combo = NewCombo("mp4", "avi", "mkv")
            ' The handlers keep the last arguments they got, so the asserts can read the old and
            ' new values afterwards.
            Dim indexArgs As GComboBox(Of String).SelectedItemChangedEventArgs(Of Integer) = Nothing
            Dim itemArgs As GComboBox(Of String).SelectedItemChangedEventArgs(Of String) = Nothing
            Dim textSeen As String = Nothing
            AddHandler combo.SelectedIndexChanged, Sub(s, e) indexArgs = e
            AddHandler combo.SelectedItemChanged, Sub(s, e)
                                                      itemArgs = e
                                                      ' Reading Text inside the handler shows whether the
                                                      ' text was already updated when the event was
                                                      ' raised.
                                                      textSeen = combo.Text
                                                  End Sub

            ' Moves the selection from index 0 to 2, so both events should report the values
            ' before and after.
            combo.SelectedIndex = 2

            ' The first item added became the selection.
            Assert.Equal(0, indexArgs.OldValue)
            Assert.Equal(2, indexArgs.NewValue)
            Assert.Equal("mp4", itemArgs.OldValue)
            Assert.Equal("mkv", itemArgs.NewValue)
            Assert.Equal("mkv", textSeen)
        End Using
    End Sub

    <Fact>
    Public Sub AnIndexOutsideTheItemsChangesNothing()
        Using combo = NewCombo("mp4", "avi")
            Dim raised = 0
            AddHandler combo.SelectedIndexChanged, Sub(s, e) raised += 1

            ' With two items, 2 is past the end and −1 names no item; both are ignored, so no
            ' event is raised and "mp4" stays selected.
            combo.SelectedIndex = 2
            combo.SelectedIndex = -1

            Assert.Equal(0, raised)
            Assert.Equal("mp4", combo.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub PressingTheButtonOpensTheListAndItsChoiceBecomesTheSelection()
        Using form As New Form
            Dim combo = NewCombo("mp4", "avi", "mkv")
            Dim button = ShowOn(form, combo)

            Press(button)

            ' While the list is open, the button's Tag holds the popup, whose content is a list
            ' with the combo's items and the combo's selection.
            Assert.True(combo.DroppedDown)
            Dim popup = DirectCast(button.Tag, GPopup)
            Assert.True(popup.Visible)
            Dim list = DirectCast(popup.Content, GImageListBox)
            Assert.Equal(New Object() {"mp4", "avi", "mkv"}, list.Items.Cast(Of Object)())
            Assert.Equal(0, list.SelectedIndex)

            ' After the list's selection moves to "avi" and the list closes, the combo holds that
            ' item, DroppedDown is false and Tag is cleared.
            list.SelectedIndex = 1
            ' A second press closes the open list.
            Press(button)

            Assert.Equal("avi", combo.SelectedItem)
            Assert.False(combo.DroppedDown)
            Assert.Null(button.Tag)
            ' Each opening builds a new list and popup; disposing the list disposes its popup.
            list.Dispose()
            Assert.True(popup.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' A choice made in a dialog's list leaves the dialog's loop able to end (custom preset,
    ''' settings and the editor's subtitle style are all shown with ShowDialog).
    ''' </summary>
    <Fact>
    Public Sub AChoiceInADialogLeavesTheDialogWorking()
        Using form As New Form
            Dim combo = NewCombo("mp4", "avi", "mkv")
            form.Controls.Add(combo)
            Dim popup As GPopup = Nothing
            ' Shown is raised inside ShowDialog's modal loop, so the whole open, choose and close
            ' sequence runs while the dialog is modal.
            AddHandler form.Shown,
                Sub()
                    Dim button = DirectCast(combo.Controls(0), GImageButtonRound)
                    Press(button)
                    popup = DirectCast(button.Tag, GPopup)
                    DirectCast(popup.Content, GImageListBox).SelectedIndex = 2
                    Press(button)
                    ' Setting DialogResult ends the modal loop; if the closed popup kept that loop
                    ' from ending, ShowDialog would not return.
                    form.DialogResult = DialogResult.OK
                End Sub

            Assert.Equal(DialogResult.OK, form.ShowDialog())

            Assert.Equal("mkv", combo.SelectedItem)
            ' The closed list goes with its combo.
            Assert.False(popup.IsDisposed)
            ' Disposing the combo disposes the popup it last opened.
            combo.Dispose()
            Assert.True(popup.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' A row of the list paints in its own place, not only the first (Mono's buffered graphics).
    ''' </summary>
    <Fact>
    Public Sub ListRowsPaintInTheirOwnPlace()
        ' Rows are 20 pixels high and drawn on a red background, so a painted row can be told
        ' apart from the untouched transparent bitmap.
        Using list As New GImageListBox With {.Size = New Size(80, 60), .DrawMode = DrawMode.OwnerDrawFixed, .ItemHeight = 20, .NormalBackColor = Color.Red},
              bmp As New Bitmap(80, 60), g = Graphics.FromImage(bmp)
            list.Items.AddRange({"mp4", "avi", "mkv"})
            Dim args As New DrawItemEventArgs(g, list.Font, New Rectangle(0, 40, 80, 20), 2, DrawItemState.None)
            ' OnDrawItem is protected, so it is called through reflection with the bounds of the
            ' third row, y 40 to 60.
            GetType(ListBox).GetMethod("OnDrawItem", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, {args})
            ' A pixel inside the third row is red, while one where the first row would be has
            ' alpha 0, so the row was drawn at its own bounds.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(2, 45).ToArgb())
            Assert.Equal(0, bmp.GetPixel(2, 5).A)
        End Using
    End Sub

    <Fact>
    Public Sub ADisabledComboKeepsItsListClosed()
        Using form As New Form
            Dim combo = NewCombo("mp4", "avi")
            Dim button = ShowOn(form, combo)

            ' Disabling the combo after it is shown also disables its button, so a press opens no
            ' list.
            combo.Disabled = True
            Press(button)

            Assert.True(button.Disabled)
            Assert.False(combo.DroppedDown)
        End Using
    End Sub

    <Fact>
    Public Sub ALongItemIsShortenedOnTheButtonOnly()
        Const item = "H.264 High Profile 1920x1080 8000 kbps 60 fps"
        Using form As New Form
            Dim combo = NewCombo(item)
            Dim button = ShowOn(form, combo)

            ' The combo's Text keeps the whole item, while the button shows a shorter, non-empty
            ' text.
            Assert.Equal(item, combo.Text)
            Assert.NotEmpty(button.Text)
            Assert.True(button.Text.Length < item.Length, button.Text)
        End Using
    End Sub

    <Fact>
    Public Sub APopupAnimationOfNoKindStillRaisesVisibleChanged()
        Using form As New Form, content As New Panel With {.Size = New Size(60, 40)}
            form.Show()
            ' Both animations name a direction together with a kind (Slide).
            Dim popup As New GPopup(content) With {
                .ShowingAnimation = GPopup.PopupAnimations.TopToBottom Or GPopup.PopupAnimations.Slide,
                .HidingAnimation = GPopup.PopupAnimations.BottomToTop Or GPopup.PopupAnimations.Slide}
            Dim changes = 0
            AddHandler popup.VisibleChanged, Sub(s, e) changes += 1

            ' One show and one close raise VisibleChanged once each, two changes in all.
            popup.Show(form, 0, 0)
            popup.Close()
            Assert.Equal(2, changes)

            ' A direction alone names no animation kind.
            popup.ShowingAnimation = GPopup.PopupAnimations.TopToBottom
            ' Showing with a direction but no kind still makes the popup visible and raises
            ' VisibleChanged a third time.
            popup.Show(form, 0, 0)
            Assert.True(popup.Visible)
            Assert.Equal(3, changes)
        End Using
    End Sub

End Class
