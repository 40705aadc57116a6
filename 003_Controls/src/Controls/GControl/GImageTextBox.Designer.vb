Namespace Controls.GControl
    Partial Class GImageTextBox

        Private Sub InitializeComponent()
            SuspendLayout()
            ' 
            ' GImageTextBox
            ' 
            BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            ResumeLayout(False)

        End Sub
    End Class
End Namespace
