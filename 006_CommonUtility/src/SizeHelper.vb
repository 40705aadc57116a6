''' <summary>
''' Formats a byte count as B, KB, MB or GB using 1024-based units, with at most one decimal digit.
''' </summary>
Public Module SizeHelper
    Public Function SizeToFormatted(bytes As Long) As String
        Const KB As Long = 1024
        Const MB As Long = 1024 * KB
        Const GB As Long = 1024 * MB
        If bytes < KB Then
            Return String.Format("{0} B", bytes)
        Else
            If bytes < MB Then
                ' The #.# pattern drops a zero fraction: 1536 gives "1.5 KB" and 2048 gives "2
                ' KB".
                Return String.Format("{0:#.#} KB", bytes / KB)
            Else
                If bytes < GB Then
                    Return String.Format("{0:#.#} MB", bytes / MB, bytes Mod 102.4)
                Else
                    Return String.Format("{0:#.#} GB", bytes / GB, bytes Mod 102.4)
                End If
            End If
        End If
    End Function
End Module
