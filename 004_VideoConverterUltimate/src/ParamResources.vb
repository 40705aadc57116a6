''' <summary>
''' Fixed parameters of the skins.
''' </summary>
Public Module ParamResources

    ''' <summary>
    ''' The font family of texts in Latin script: the system's caption font.
    ''' </summary>
    Public ReadOnly Property enFontName As String
        Get
            Return AppCore.Fonts.DefaultFontFamily.Name
        End Get
    End Property

End Module
