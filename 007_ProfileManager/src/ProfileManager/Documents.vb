' Holds the profile XML text and a charset string from localized resources; the module constructor
' fills them and Refresh re-reads both.
Namespace ProfileManager
''' <summary>
''' 用于存放常用的Xml反序列数据以及可能会引发更新的数值
''' </summary>
Public Module Documents
    Public Property charset As String
    Public Property profile As String

    Sub New()
        Refresh()
    End Sub

    Public Sub Refresh()
        profile = Localization.StringResources.GetLocalizedString2()
        charset = Localization.StringResources.GetLocalizedString1()
    End Sub

End Module
End Namespace
