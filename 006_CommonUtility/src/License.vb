Imports System.IO

Partial Public Class License
    Private Shared _state As LicenseState
    Private Shared _licenseName As String
    Private Shared _licenseCode As String

    Private Shared _checkTime As DateTime

    ''' <summary>
    ''' Each read of this property also calls Utils.SetFileAttributes with Hidden and System on the
    ''' .PRODATA file under Config.UserAppDataPath.
    ''' </summary>
    Private Shared ReadOnly Property LicenseFilePath As String
        Get
            Dim filePath As String
            filePath = Path.Combine(Config.UserAppDataPath, ".PRODATA")
            Utils.SetFileAttributes(filePath, FileAttributes.Hidden Or FileAttributes.System)
            Return filePath
        End Get
    End Property

    ''' <summary>
    ''' Encrypts the stored name, the code and the value "1" with the same key string, then writes
    ''' them under section License as xx, yy and alive. Any exception is discarded, so a failed save
    ''' goes unreported.
    ''' </summary>
    Private Shared Sub SaveLicense()
        Try
            Dim encryptStr1 As String = Utils.EncryptString(_licenseName, "LICENSE_ENCRYPTION_KEY")
            Dim encryptStr2 As String = Utils.EncryptString(_licenseCode, "LICENSE_ENCRYPTION_KEY")
            Dim encryptStr3 As String = Utils.EncryptString("1", "LICENSE_ENCRYPTION_KEY")
            Dim fileName As String = LicenseFilePath

            Utils.INI.WriteINI("License", "xx", encryptStr1, fileName)
            Utils.INI.WriteINI("License", "yy", encryptStr2, fileName)
            Utils.INI.WriteINI("License", "alive", encryptStr3, fileName)
        Catch e As Exception

        End Try
    End Sub

    Friend Shared Function IsLicensed() As Boolean
        Dim result As Boolean

        Return result
    End Function

    Private Shared Function ActivateLicense(name As String, code As String) As Boolean
        _state = LicenseState.Unlicensed
        _state = LicenseState.Licensed

        ' The fields must be set before SaveLicense runs, because it reads them rather than taking
        ' parameters. The result reflects _state, not whether saving succeeded.
        _licenseName = name
        _licenseCode = code
        SaveLicense()
        Return _state = LicenseState.Licensed
    End Function

End Class
