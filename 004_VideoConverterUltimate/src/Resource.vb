Imports AppCore

''' <summary>
''' The texts of the conversion messages, looked up by name in the language table like ResStrings;
''' a missing entry gives the name back.
''' </summary>
Public NotInheritable Class Resource

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The message shown when the output folder is missing or does not exist.
    ''' </summary>
    Public Shared ReadOnly Property String_Result_SavePath_Error As String
        Get
            Return AppLang.GetLang(NameOf(String_Result_SavePath_Error))
        End Get
    End Property

End Class
