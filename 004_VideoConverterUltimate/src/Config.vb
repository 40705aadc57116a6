''' <summary>
''' Links the program opens.
''' </summary>
Public NotInheritable Class Config

    ''' <summary>
    ''' Where users send feedback: the support site.
    ''' </summary>
    Public Shared ReadOnly Property UrlFeedback As String
        Get
            Return AppInfo.SupportUrl
        End Get
    End Property

End Class
