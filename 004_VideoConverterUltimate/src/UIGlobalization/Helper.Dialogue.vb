Namespace UIGlobalization

    Partial Public Class Helper

        ''' <summary>
        ''' Shows text in the program's message box, with an OK button and a warning icon.
        ''' </summary>
        Public Shared Sub PopupDialogue(text As String)
            FormMsgBox.Show(text, AppInfo.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

    End Class

End Namespace
