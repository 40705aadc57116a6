''' <summary>
''' Register, trial and buy: the licence stand-in refuses every code, so the program stays in trial.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub RegisteringIsRefusedAndTheTrialStays()
        ' The form is shown modelessly, so the test can fill its fields and click while keeping
        ' control.
        Using register As New FormRegister
            register.Show()
            register.txtEmail.Text = "user@example.com"
            register.txtCode.Text = "ABCD-1234-EFGH-5678"
            Dim message As String = Nothing
            ' The refusal comes up in a modal FormMsgBox, so its answer is armed before Register
            ' is clicked. The callback also captures the text it showed.
            Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                                  message = box.lbMessage.Text
                                                  box.btnOK.PerformClick()
                                              End Sub)
            register.btnRegister.PerformClick()

            ' The expected text goes through GetSysString, the same lookup the program's messages
            ' use.
            Assert.Equal(GetSysString("The registration code was not accepted."), message)
            Assert.True(register.Visible)
            ' A refused code leaves the form open and without an OK result.
            Assert.NotEqual(DialogResult.OK, register.DialogResult)
        End Using
        ' After the attempt, neither RegisterMgr nor the licence manager reports a registration.
        Assert.False(RegisterMgr.IsLicenseRegistered)
        Assert.Equal(TrialReg.Enumerations.EnumRegStatus.Unregistered, LicenseManager.GetInstance.CheckStatus(False))
    End Sub

    <Fact>
    Public Sub TrialReminderStaysOpenForRegisterAndClosesOnEvaluate()
        Dim registerOpened As Boolean
        Dialogs.WhenShown(Of FormTrialReminder)(
            Sub(reminder)
                ' The register form opens modally from inside the reminder's own modal loop, so
                ' its handler has to be armed from within the reminder callback, before Register
                ' is clicked.
                Dialogs.WhenShown(Of FormRegister)(Sub(register)
                                                        registerOpened = True
                                                        ' Trial closes the register form and hands control
                                                        ' back to the reminder.
                                                        register.btnTrial.PerformClick()
                                                    End Sub)
                reminder.btnRegister.PerformClick()
                Assert.True(reminder.Visible)
                ' Evaluate closes the reminder, which lets TrialWarn return.
                reminder.btnEvaluate.PerformClick()
            End Sub)
        FormTrialReminder.TrialWarn(Nothing)
        Assert.True(registerOpened)
    End Sub

End Class
