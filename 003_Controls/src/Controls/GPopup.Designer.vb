Namespace Controls
Partial Public Class GPopup

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        SuspendLayout()
        ' 
        ' GPopup
        ' 
        BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        ResumeLayout(False)
    End Sub
End Class
End Namespace
