Imports AppCore

''' <summary>
''' The texts of the list rows, looked up by key in the language table; a missing entry gives the
''' key back.
''' </summary>
Public NotInheritable Class TxtResource

    Private Sub New()
    End Sub

    Public Shared Function GetResString(key As String) As String
        Return AppLang.GetLang(key)
    End Function

End Class
