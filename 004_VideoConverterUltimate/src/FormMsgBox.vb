''' <summary>
''' A custom message box that stands in for MessageBox.Show through shared Show overloads, each of
''' which builds a private instance, shows it modally and disposes it. The constructor sets the
''' icon, then the buttons, then the text, in that order. ShowButtons fits the label above the
''' button panel. ShowText then measures the text and changes the form size by how far the label
''' differs from the size captured at the start. OnLoad may enlarge the form further when the icon
''' is taller than the label. Every button set is mapped onto two buttons that return only OK or
''' Cancel, and the optional check box state leaves through CheckerResult.
''' </summary>
Public Class FormMsgBox
    Inherits FormSkinFramePop

    Private showingButtons As MessageBoxButtons
    Private defaultLabelSize As Size
    Private textStrFormat As StringFormat

    ''' <summary>
    ''' Starts True and stays True when the check box is hidden or the dialog is closed without
    ''' clicking either button.
    ''' </summary>
    Property CheckerResult As Boolean = True
    Property ShowCheckBox As Boolean = True

    ''' <summary>
    ''' Private, so instances come only from the Show overloads.
    ''' </summary>
    Private Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon)
        InitializeComponent()
        ' Hidden by default; only the checker overload can make it visible again.
        chkMsg.Visible = False

        textStrFormat = New StringFormat()
        ' This is captured before ShowButtons changes the label height. ShowText grows the box by
        ' what the text needs beyond it, and OnMessageLabelTextChanged restores it.
        defaultLabelSize = lbMessage.Size

        ShowTheIcon(icon)

        ShowButtons(buttons)

        ShowText(text)

        Me.Text = caption
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' The check box is read only when it was shown, so a hidden box leaves CheckerResult at
        ' True.
        If ShowCheckBox Then CheckerResult = chkMsg.Checked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ShowCheckBox Then CheckerResult = chkMsg.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        ' If the icon is taller than the message label, make the form's BorderStyle Sizeable
        ' and enlarge the form as far as it fits on the screen.
        Dim diff As Integer = picIcon.Image.Height - lbMessage.Height
        ' Runs only when the icon is taller than the label and the label does not sit exactly 15
        ' px below the button panel.
        If diff > 0 AndAlso lbMessage.Location.Y <> pnlButtons.Location.Y + pnlButtons.Height + 15 Then
            ' Subtracts the existing gap between label bottom and panel top, then doubles the
            ' result. With a 120 px icon, an 80 px label and a 10 px gap: (40 - 10) * 2 = 60.
            diff = (diff - (pnlButtons.Location.Y - (lbMessage.Location.Y + lbMessage.Height))) * 2
            ' Grows only if the primary screen's working area has that many spare pixels below the
            ' current form height.
            If diff > 0 AndAlso Screen.PrimaryScreen.WorkingArea.Height - Me.Height >= diff Then
                FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
                ' Resize the box
                Me.Height = Me.Height + diff
                ' Grow the label and align its text to the bottom
                lbMessage.Height = lbMessage.Height + diff
                textStrFormat.LineAlignment = StringAlignment.Far
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the label back to the size and position captured in the constructor, with near
    ''' alignment on both axes.
    ''' </summary>
    Private Sub OnMessageLabelTextChanged()
        textStrFormat.Alignment = StringAlignment.[Near]
        textStrFormat.LineAlignment = StringAlignment.Near
        lbMessage.Size = defaultLabelSize
        lbMessage.Location = New Point(42, 20)
    End Sub

    Public Shared Shadows Function Show(ByVal owner As System.Windows.Forms.Form, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult
        Using msgDialog = New FormMsgBox(text, caption, buttons, icon)
            msgDialog.clear_shadow_type = ClearShadowType.WestBorder
            ' Using disposes the form once ShowDialog returns; a Nothing owner shows it unowned.
            Return msgDialog.ShowDialog(owner)
        End Using
    End Function

    Public Shared Shadows Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As Windows.Forms.DialogResult
        Return Show(Nothing, text, caption, buttons, icon)
    End Function

    Public Shared Shadows Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, showChecker As Boolean, ByRef checkerRet As Boolean, checkerText As String) As DialogResult
        Return Show(Nothing, text, caption, buttons, icon, showChecker, checkerRet, checkerText)
    End Function

    Public Shared Shadows Function Show(ByVal owner As System.Windows.Forms.Form, ByVal text As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon, showChecker As Boolean, ByRef checkerRet As Boolean, Optional checkerText As String = "") As Windows.Forms.DialogResult
        Using msgDialog As FormMsgBox = New FormMsgBox(text, caption, buttons, icon)
            msgDialog.clear_shadow_type = ClearShadowType.WestBorder
            msgDialog.chkMsg.Text = checkerText
            msgDialog.chkMsg.Visible = showChecker
            msgDialog.ShowCheckBox = showChecker
            ' CheckerResult is read after the modal loop ends but before Using disposes the form.
            Dim ret = msgDialog.ShowDialog(owner)
            checkerRet = msgDialog.CheckerResult
            Return ret
        End Using
    End Function

    Private Sub ShowButtons(ByVal buttons As System.Windows.Forms.MessageBoxButtons)
        showingButtons = buttons

        pnlButtons.Visible = True
        ' Stretches the label down to 20 px above the button panel, so the height that
        ' defaultLabelSize holds predates this change.
        lbMessage.Height = pnlButtons.Top - lbMessage.Top - 20
        ' btnOK always returns DialogResult.OK and btnCancel always returns Cancel, whatever text
        ' they show, so Yes and Retry reach the caller as OK and No as Cancel.
        Select Case buttons
            Case MessageBoxButtons.AbortRetryIgnore
                ' we have only OK!
                btnOK.Visible = True
                btnCancel.Visible = False
                ' With Cancel hidden, OK moves into Cancel's position.
                btnOK.Left = btnCancel.Left
                btnOK.Text = "OK"
            Case MessageBoxButtons.OKCancel
                'no retry, abort or ignore, only ok or cancel
                btnCancel.Text = "Cancel"
                btnCancel.Visible = True
                btnOK.Visible = True
                btnOK.Text = "OK"
                Me.AcceptButton = btnOK
                Me.CancelButton = btnCancel
            Case MessageBoxButtons.RetryCancel
                'no abort or ignore
                btnCancel.Text = "Cancel"
                btnCancel.Visible = True
                btnOK.Visible = True
                btnOK.Text = "Retry"
                Me.AcceptButton = btnOK
                Me.CancelButton = btnCancel
            Case MessageBoxButtons.YesNo
                btnCancel.Text = "No"
                btnCancel.Visible = True
                btnOK.Visible = True
                btnOK.Text = "Yes"
                Me.AcceptButton = btnOK
                Me.CancelButton = btnCancel
            Case MessageBoxButtons.YesNoCancel
                btnCancel.Visible = True
                btnOK.Visible = True
                btnOK.Text = "Yes"
                btnCancel.Text = "Cancel"
                Me.AcceptButton = btnOK
                Me.CancelButton = btnCancel
            Case Else
                btnCancel.Visible = False
                btnOK.Visible = True
                btnOK.Text = "OK"
                Me.AcceptButton = btnOK
        End Select
    End Sub

    Private Sub ShowText(ByVal text As String)
        ' Set minimum and maximum widths
        Dim maxWidth As Single = CSng(Math.Min(If(Screen.PrimaryScreen.WorkingArea.Width > 0, Screen.PrimaryScreen.WorkingArea.Width, SystemInformation.PrimaryMonitorSize.Width), 600))
        ' Two thirds of the panel width, at least 350 and at most maxWidth. With a 600 px panel
        ' this is 400.
        Dim minWidth As Single = CSng(Math.Min(Math.Max((2 * pnlButtons.Width) / 3, 350), maxWidth))
        Dim g As Graphics = Graphics.FromHwnd(Me.Handle)
        ' The width limit makes long text wrap, so height grows instead of width.
        Dim textSize As SizeF = g.MeasureString(text, lbMessage.Font, CInt(maxWidth), textStrFormat)
        g.Dispose()

        ' Width ends up either minWidth or maxWidth. A measured 300 becomes 400, and a measured
        ' 450 becomes 600, using the figures above.
        If textSize.Width < minWidth Then
            textSize.Width = minWidth
        Else
            textSize.Width = maxWidth
        End If

        ' The label takes the measured size, and the box grows or shrinks with it; the buttons,
        ' anchored to the bottom and right, follow.
        lbMessage.Size = Size.Ceiling(textSize)
        ' Grows the form by the label's change. A default of 300x40 and a new size of 400x60 add
        ' 100 to the width and 20 to the height.
        Size += lbMessage.Size - defaultLabelSize
        lbMessage.Text = text
        ' Fixed position, matching the one OnMessageLabelTextChanged restores.
        lbMessage.Location = New Point(42, 20)
    End Sub

    Private Sub ShowTheIcon(ByVal icon As System.Windows.Forms.MessageBoxIcon)
        Select Case icon
            Case MessageBoxIcon.Error
                'stop sign
                picIcon.Image = My.Resources.logo_full_error
            Case MessageBoxIcon.Information
                'i symbol
                picIcon.Image = My.Resources.logo_full_info
            Case MessageBoxIcon.Warning
                'exclamation mark
                picIcon.Image = My.Resources.logo_full_warn
            ' Question sets no image, so picIcon keeps whatever image it already had.
            Case MessageBoxIcon.Question
            Case Else    'just a space on the left
                ' Other values only make the icon visible, without assigning an image.
                picIcon.Visible = True
        End Select
    End Sub
End Class
