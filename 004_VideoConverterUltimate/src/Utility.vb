''' <summary>
''' Opens web pages.
''' </summary>
Public Module Utility

    ''' <summary>
    ''' Opens url in the default browser; an empty url opens nothing.
    ''' </summary>
    Public Sub LaunchWebPage(ByVal url As String)
        CommonUtility.FileManager.OpenUrl(url)
    End Sub

End Module
