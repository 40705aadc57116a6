''' <summary>
''' Holds one shared function, getBuyNowUrl, which returns Nothing for either IsR value.
''' </summary>
Public Class BuyInfo
    Public Shared Function getBuyNowUrl(Optional ByVal IsR As Boolean = True) As String
        Return Nothing
    End Function

    Private Shared TempOutAiffStr As String = ""

End Class
