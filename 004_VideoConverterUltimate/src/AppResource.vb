''' <summary>
''' The program's texts, looked up by key in its resources. A key the resources lack is returned
''' as it is, so a missing text shows its key.
''' </summary>
Public NotInheritable Class AppResource

    Private Sub New()
    End Sub

    Public Shared Function GetString(key As String) As String
        Return If(My.Resources.ResourceManager.GetString(key, My.Resources.Culture), key)
    End Function

End Class
