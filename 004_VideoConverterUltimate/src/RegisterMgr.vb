Public Class RegisterMgr
	Private Shared m_registeredEmail As String
	Private Shared m_registeredLicense As String

	''' <summary>
	''' The licence framework's status; only Activated counts as registered.
	''' </summary>
	Public Shared ReadOnly Property IsLicenseRegistered() As Boolean
		Get
			Return LicenseManager.GetInstance.CheckStatus(False) = TrialReg.Enumerations.EnumRegStatus.Activated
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
        Return IsLicenseRegistered
    End Function

	''' <summary>
	''' The licence framework activates the code or refuses it; only an accepted code is kept.
	''' </summary>
	Public Shared Function Register(ByVal emailAddress As String, ByVal licenseCode As String) As Boolean
        If Not LicenseManager.GetInstance.Activate(emailAddress, licenseCode) Then Return False
        m_registeredEmail = emailAddress
        m_registeredLicense = licenseCode
        Save()
        Return True
	End Function

    ''' <summary>
    ''' Keys come only from the licence framework, so no code yields one here.
    ''' </summary>
    Public Shared Function GetKeys(ByVal Code As String) As Boolean
        Return False
    End Function

End Class
