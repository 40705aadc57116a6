''' <summary>
''' Marks log text that went through Utils.EncryptString.
''' </summary>
Friend NotInheritable Class ConstantsEnbde
    ''' <summary>
    ''' Written in front of each encrypted log message; the rest of the message is Base64.
    ''' </summary>
    Public Const __Encrypt As String = "[ENC]"
End Class
