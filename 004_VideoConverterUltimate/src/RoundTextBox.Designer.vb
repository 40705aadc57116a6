Partial Class RoundTextBox
    Inherits RoundControl

    Friend WithEvents Txtstr As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()
        Me.Txtstr = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Txtstr
        '
        Me.Txtstr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtstr.Location = New System.Drawing.Point(3, 3)
        Me.Txtstr.Name = "Txtstr"
        Me.Txtstr.Size = New System.Drawing.Size(289, 14)
        Me.Txtstr.TabIndex = 0
        '
        'RoundTextBox
        '
        Me.Controls.Add(Me.Txtstr)
        Me.Name = "RoundTextBox"
        Me.Size = New System.Drawing.Size(295, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
