''' <summary>
''' Helpers shared by the program's pages.
''' </summary>
Public Module PublicAPI

    ''' <summary>
    ''' The file name of filePath with its extension, as a list row shows it.
    ''' </summary>
    Public Function GetFileName(filePath As String) As String
        Return IO.Path.GetFileName(filePath)
    End Function

End Module
