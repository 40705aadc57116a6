Public Class RegisterMgr
	Private Shared m_registeredEmail As String
	Private Shared m_registeredLicense As String

	Public Shared ReadOnly Property IsLicenseRegistered() As Boolean
		Get
			Return True
		End Get
	End Property

	Public Shared Function GetRegisteredEmail() As String
		Return Nothing
	End Function

    Private Shared ReadOnly Property SavedLicenseDataFile() As String
        Get
            Return Nothing
        End Get
    End Property

    Private Shared Sub Save()

    End Sub

    Public Shared Function Verify() As Boolean
        Return True
    End Function

	Public Shared Function Register(ByVal emailAddress As String, ByVal licenseCode As String) As Boolean
        Return True
	End Function

    Public Shared Function GetKeys(ByVal Code As String) As Boolean
        Return True
    End Function

End Class
