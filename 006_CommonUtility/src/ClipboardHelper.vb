Imports System.Windows.Forms

Public Module ClipboardHelper

    ''' <summary>
    ''' Any clipboard failure yields an empty string instead of an exception.
    ''' </summary>
    Public Function GetString() As String
        Try
            Return Clipboard.GetText()
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A failed write is ignored without being reported.
    ''' </summary>
    Public Sub SetString(ByVal str As String)
        Try
            System.Windows.Forms.Clipboard.SetText(str)
        Catch
        End Try
    End Sub

End Module
