''' <summary>
''' A kind of file the user can be asked to pick, by its file-name patterns.
''' </summary>
Public NotInheritable Class Filter

    Public Shared ReadOnly ImageFiles As New Filter("*.bmp;*.jpg;*.jpeg;*.png;*.gif")

    Public Shared ReadOnly SubtitleFiles As New Filter("*.srt;*.ass;*.ssa")

    Private ReadOnly _patterns As String

    Private Sub New(patterns As String)
        _patterns = patterns
    End Sub

    ''' <summary>
    ''' Asks the user for one file of this kind; Nothing when the dialog is cancelled.
    ''' </summary>
    Public Function BrowseMediaFile() As String
        Using dialog As New OpenFileDialog With {.Filter = _patterns & "|" & _patterns}
            Return If(dialog.ShowDialog() = DialogResult.OK, dialog.FileName, Nothing)
        End Using
    End Function

End Class
