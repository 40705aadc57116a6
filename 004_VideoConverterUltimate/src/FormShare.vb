' Form whose constructor only builds its controls through InitializeComponent.
Partial Public Class FormShare
    Public Sub New()
        Me.InitializeComponent()
    End Sub
End Class
