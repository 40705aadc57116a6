''' <summary>
''' Tells open windows that the skin has been loaded, so they apply its images.
''' </summary>
Public NotInheritable Class SkinController

    Public Shared ReadOnly Property Instance As New SkinController()

    Public Event SkinInited()

    Private Sub New()
    End Sub

End Class
