Public Class RegistryKeys
    Private Shared m_rootkey As Microsoft.Win32.RegistryKey

    Public Sub CloseRootKey()
    End Sub

    Public Function CreateRegKey(ByVal keypath As String) As Microsoft.Win32.RegistryKey
        Return Nothing
    End Function

    ''' <summary>
    ''' RootKey is never read, and CloseRootKey has an empty body.
    ''' </summary>
    Public Sub New(ByVal RootKey As String)

        Me.CloseRootKey()
    End Sub

    ''' <summary>
    ''' The delete and set methods return True without touching the registry, so True does not
    ''' confirm a change.
    ''' </summary>
    Public Function DelRegKeyVal(ByVal keypath As String, ByVal keyname As String) As Boolean
        Return True
    End Function

    Public Function DelRegSubKey(ByVal keypath As String) As Boolean
        Return True
    End Function

    Public Function DelRegSubKeyTree(ByVal keypath As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing rather than def when a value is missing.
    ''' </summary>
    Public Function GetRegVal(ByVal keypath As String, ByVal keyname As String, ByVal def As String) As String
        Return Nothing
    End Function

    Public Function SetRegVal(ByVal keypath As String, ByVal keyname As String, ByVal keyval As String) As Boolean
        Return True
    End Function

End Class
