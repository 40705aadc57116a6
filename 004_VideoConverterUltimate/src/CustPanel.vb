''' <summary>
''' A Panel whose designer part only creates an empty components container.
''' </summary>
Public Class CustPanel
  Inherits Panel

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

End Class
