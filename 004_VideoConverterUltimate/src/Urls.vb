''' <summary>
''' Exposes four read-only string properties at module level; every getter, and the private helper
''' function, returns Nothing, so any caller reading them gets Nothing and must allow for it.
''' </summary>
Module Urls
    Public ReadOnly Property HomePage() As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Purchase() As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property FAQ() As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Support() As String
        Get
            Return Nothing
        End Get
    End Property

    Private Function GetdrabetoHomePageUrl() As String
        Return Nothing
    End Function
End Module
