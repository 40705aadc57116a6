Partial Class GTextBox
    Inherits System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'GTextBox
        '
        Me.ResumeLayout(False)

    End Sub

End Class
