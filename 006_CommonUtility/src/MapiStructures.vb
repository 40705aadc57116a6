''' <summary>
''' Plain field-only classes whose field order follows the Simple MAPI MapiFileDesc, MapiMessage and
''' MapiRecipDesc records; the IntPtr fields hold unmanaged addresses.
''' </summary>
Public Class MapiFileDesc
    Public reserved As Int32
    Public flags As Int32
    Public position As Int32
    Public path As String
    Public name As String
    Public type As IntPtr
End Class

Public Class MapiMessage
    Public reserved As Int32
    Public subject As String
    Public noteText As String
    Public messageType As String
    Public dateReceived As String
    Public conversationID As String
    Public flags As Int32
    Public originator As IntPtr
    ''' <summary>
    ''' recipCount and fileCount give the number of entries found at recips and files.
    ''' </summary>
    Public recipCount As Int32
    Public recips As IntPtr
    Public fileCount As Int32
    Public files As IntPtr
End Class

Public Class MapiRecipDesc
    Public reserved As Int32
    Public recipClass As Int32
    Public name As String
    Public address As String
    Public eIDSize As Int32
    Public enTryID As IntPtr
End Class
