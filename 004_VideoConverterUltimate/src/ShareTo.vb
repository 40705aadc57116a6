' Models a share target with a name, a description, a normal image and a selected image, and keeps
' a shared log4net logger named "ShareTo"; Share and ShareToMail have empty bodies.
Imports log4net

Public Class ShareTo
    Private Shared s_log As ILog = LogManager.GetLogger("ShareTo")

    ''' <summary>
    ''' This always returns Nothing.
    ''' </summary>
    Private Shared Function GetShareUrl(ByVal shareName, ByVal appText, ByVal appUrl) As String
        Return Nothing
    End Function

    Public Sub Share(ByVal appName As String, ByVal appUrl As String)
    End Sub

    Private Shared Sub ShareToMail(ByVal appText, ByVal appUrl)
    End Sub

    ''' <summary>
    ''' Ignores all three arguments whether or not name is Nothing, so the properties keep their
    ''' defaults until assigned directly.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal icon As System.Drawing.Image, ByVal selectedIcon As System.Drawing.Image)
        If name Is Nothing Then
            Exit Sub
        Else
        End If
    End Sub

    Public Property Desc As String

    Public Property Icon As System.Drawing.Image

    Public Property Name As String

    Public Property SelectedIcon As System.Drawing.Image
End Class
