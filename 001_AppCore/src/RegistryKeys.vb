Public Class RegistryKeys
    Private m_rootkey As Microsoft.Win32.RegistryKey

    Public Sub CloseRootKey()
        If m_rootkey IsNot Nothing Then m_rootkey.Close()
        m_rootkey = Nothing
    End Sub

    Public Function CreateRegKey(ByVal keypath As String) As Microsoft.Win32.RegistryKey
        Return Nothing
    End Function

    ''' <summary>
    ''' RootKey names a Microsoft.Win32.RegistryHive, such as "CurrentUser"; any other name throws
    ''' ArgumentException. CloseRootKey closes the key opened here.
    ''' </summary>
    Public Sub New(ByVal RootKey As String)

        Me.CloseRootKey()
        m_rootkey = Microsoft.Win32.RegistryKey.OpenBaseKey(CType([Enum].Parse(GetType(Microsoft.Win32.RegistryHive), RootKey), Microsoft.Win32.RegistryHive), Microsoft.Win32.RegistryView.Default)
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
    ''' Reads keyname under keypath of the root key as text; returns def when the key or the value
    ''' is missing.
    ''' </summary>
    Public Function GetRegVal(ByVal keypath As String, ByVal keyname As String, ByVal def As String) As String
        Using key = m_rootkey.OpenSubKey(keypath)
            If key Is Nothing Then Return def
            Return CStr(key.GetValue(keyname, def))
        End Using
    End Function

    Public Function SetRegVal(ByVal keypath As String, ByVal keyname As String, ByVal keyval As String) As Boolean
        Return True
    End Function

End Class
