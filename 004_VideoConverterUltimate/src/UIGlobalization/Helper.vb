Namespace UIGlobalization

    ''' <summary>
    ''' Texts of the controls, looked up by key like AppResource.
    ''' </summary>
    Public NotInheritable Class Helper

        Private Sub New()
        End Sub

        Public Shared Function GetUIString(key As String) As String
            Return AppResource.GetString(key)
        End Function

    End Class

End Namespace
