''' <summary>
''' Carries only the designer's layout and resources; it adds no behavior.
''' </summary>
Public Class FormImportFile
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
