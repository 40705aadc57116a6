Imports AppCore

''' <summary>
''' Texts of the interface in the user's language. Each is looked up in the language table by its
''' key; a key the table lacks, or a missing table, gives the key back.
''' </summary>
Public Module LanguageSettings

    ''' <summary>
    ''' The convert tab's caption in the current language.
    ''' </summary>
    Public Function UpdateConvertTabLang(ByVal text As String) As String
        Return AppLang.GetLang(text)
    End Function

    ''' <summary>
    ''' The download tab's caption in the current language.
    ''' </summary>
    Public Function UpdateDownloadTabLang(ByVal text As String) As String
        Return AppLang.GetLang(text)
    End Function

    Public Function FindStringByKey(ByVal key As String) As String
        Return AppLang.GetLang(key)
    End Function

    Public Function GetSysString(ByVal key As String) As String
        Return AppLang.GetLang(key)
    End Function

End Module
