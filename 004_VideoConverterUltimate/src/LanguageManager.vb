''' <summary>
''' The language the interface is shown in.
''' </summary>
Public NotInheritable Class LanguageManager

    Public Enum Languages
        OtherLanguage
        ArbicLanguage
    End Enum

    ''' <summary>
    ''' Arabic when the application is set up for Arabic (AppSetInfo.isArabic).
    ''' </summary>
    Public Shared ReadOnly Property CurrentLanguageType As Languages
        Get
            Return If(AppCore.AppSetInfo.isArabic, Languages.ArbicLanguage, Languages.OtherLanguage)
        End Get
    End Property

End Class
