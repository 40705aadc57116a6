''' <summary>
''' Tells open windows that the interface language has changed, so they update their texts.
''' </summary>
Public NotInheritable Class LanguageController

    Public Shared ReadOnly Property Instance As New LanguageController()

    Public Event LanguageChanged()

    Private Sub New()
    End Sub

End Class
