Imports System.Security.Cryptography
Imports System.IO
Imports log4net


Namespace Cryptos
Public Module CryptoString

    Private log As ILog = LogManager.GetLogger(GetType(CryptoString))

    ''' <summary>
    ''' Key and vector serve both directions, so Decrypt can only reverse text that Enctrypt
    ''' produced with these same bytes.
    ''' </summary>
    Private ReadOnly byte_Key As Byte() = System.Text.Encoding.ASCII.GetBytes("KEY-PLACEHOLDER!")

    ' vector used
    Private ReadOnly byte_Vector As Byte() = System.Text.Encoding.ASCII.GetBytes("IV-PLACEHOLDER!!")

    ''' <summary>
    ''' Reverses Enctrypt in three steps: Base64-decode, decrypt with the RijndaelManaged defaults,
    ''' then read the result as ASCII. Null or empty input gives an empty string. Any failure, such
    ''' as input that is not Base64, is logged and the input is returned unchanged.
    ''' </summary>
    Public Function Decrypt(str As String) As String
        If String.IsNullOrEmpty(str) Then
            Return ""
        End If
        Try
            Dim decrypted As String
            Using rijndael As RijndaelManaged = New RijndaelManaged()
                Dim encryptedBytes As Byte() = Convert.FromBase64String(str)
                Using msDecrypt As MemoryStream = New MemoryStream(encryptedBytes), _
                    decryptor As ICryptoTransform = rijndael.CreateDecryptor(byte_Key, byte_Vector), _
                    csDecrypt As CryptoStream = New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)

                    ' The buffer is sized to the ciphertext length, which the padded plaintext
                    ' never exceeds. Unused tail bytes stay zero, and the result is cut at the
                    ' first NUL below.
                    Dim plainBytes As Byte() = New Byte(encryptedBytes.Length - 1) {}
                    csDecrypt.Read(plainBytes, 0, plainBytes.Length)
                    decrypted = System.Text.Encoding.ASCII.GetString(plainBytes)

                    ' from http://msdn.microsoft.com/en-us/library/awbftdfh(v=vs.110).aspx
                    Dim terminator As Integer = decrypted.IndexOf(ChrW(0))
                    If terminator >= 0 Then
                        decrypted = decrypted.Remove(terminator)
                    End If
                End Using
            End Using
            Return decrypted
        Catch e As Exception
            log.ErrorFormat("parameter decrypted fail {0}", e.Message)
            Return str
        End Try
    End Function

    ''' <summary>
    ''' Uses the module key, so Decrypt can reverse its output but not output made with a key passed
    ''' to the other overload.
    ''' </summary>
    Public Function Enctrypt(str As String) As String
        Return Enctrypt(str, byte_Key)
    End Function

    ''' <summary>
    ''' Utils.EncryptString passes its own 16-byte key here.
    ''' </summary>
    Friend Function Enctrypt(str As String, key As Byte()) As String
        Try
            ' ASCII encoding turns non-ASCII characters into '?', so they do not survive a round
            ' trip.
            Dim byteInput As Byte() = System.Text.Encoding.ASCII.GetBytes(str)
            Using output As MemoryStream = New MemoryStream((byteInput.Length)), _
                rijndael As RijndaelManaged = New RijndaelManaged(), _
                encryptor As ICryptoTransform = rijndael.CreateEncryptor(key, byte_Vector), _
                cs As CryptoStream = New CryptoStream(output, encryptor, CryptoStreamMode.Write)

                cs.Write(byteInput, 0, byteInput.Length)
                ' FlushFinalBlock writes the padded last block, and the output is read before the
                ' Using block disposes the stream.
                cs.FlushFinalBlock()

                Return Convert.ToBase64String(output.ToArray())
            End Using
        Catch e As Exception
            log.ErrorFormat("parameter decrypted fail {0}", e.Message)
            Return str
        End Try
    End Function

End Module
End Namespace
