''' <summary>
''' Where converted files go, as the convert tasks read it; the values are kept in AppSettings.
''' </summary>
Public NotInheritable Class Settings

    ''' <summary>
    ''' The folder chosen for converted files (AppSettings.OutputDirectory_Convert).
    ''' </summary>
    Public Shared ReadOnly Property SaveToFolderPath As String
        Get
            Return AppSettings.OutputDirectory_Convert
        End Get
    End Property

    ''' <summary>
    ''' True when converted files go beside their source files instead (AppSettings.SaveToOriginalFolder).
    ''' </summary>
    Public Shared ReadOnly Property IsSaveToOriginalFolder As Boolean
        Get
            Return AppSettings.SaveToOriginalFolder
        End Get
    End Property

End Class
