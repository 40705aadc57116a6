Imports AppCore

Namespace Res

    ''' <summary>
    ''' Texts of the register dialog.
    ''' </summary>
    Public Enum LangItem
        Register
        YourEmail
        YourRegistrationCode
        BuyNow
        ContinueTrial
        PurchaseNote
    End Enum

    ''' <summary>
    ''' Texts in the current language, looked up by item name; a missing entry gives the name back.
    ''' </summary>
    Public NotInheritable Class LanguageInfo
        Public Shared Function GetCurLangInfo(ByVal item As LangItem) As String
            Return AppLang.GetLang(item.ToString())
        End Function
    End Class

End Namespace
