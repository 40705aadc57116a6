Imports AppCore

''' <summary>
''' Texts of the main window.
''' </summary>
Public NotInheritable Class Xdoc

    ''' <summary>
    ''' The main window's texts in the current language; a text missing from the language table
    ''' gives its name back.
    ''' </summary>
    Public NotInheritable Class Lang

        Public Shared ReadOnly Property AppName As String
            Get
                Return AppInfo.ProductName
            End Get
        End Property

        ''' <summary>
        ''' The question asked before the program exits.
        ''' </summary>
        Public Shared ReadOnly Property Msg_sureexit As String
            Get
                Return AppLang.GetLang(NameOf(Msg_sureexit))
            End Get
        End Property

    End Class

End Class
