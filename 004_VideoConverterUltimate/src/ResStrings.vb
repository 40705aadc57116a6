Imports AppCore

''' <summary>
''' The program's own named texts, looked up in the language table by name; a missing entry gives
''' the name back.
''' </summary>
Public NotInheritable Class ResStrings

    Public Shared ReadOnly Property lbScheduleTaskSetting As String
        Get
            Return AppLang.GetLang(NameOf(lbScheduleTaskSetting))
        End Get
    End Property

    ''' <summary>
    ''' The countdown text; "&lt;time&gt;" stands for the action and "&lt;countdown&gt;" for the seconds left.
    ''' </summary>
    Public Shared ReadOnly Property lbScheduleTaskMessage As String
        Get
            Return AppLang.GetLang(NameOf(lbScheduleTaskMessage), "<time> in <countdown> seconds.")
        End Get
    End Property

    ''' <summary>
    ''' The text shown when no action follows the conversion.
    ''' </summary>
    Public Shared ReadOnly Property lbScheduleTaskMessageNONE As String
        Get
            Return AppLang.GetLang(NameOf(lbScheduleTaskMessageNONE))
        End Get
    End Property

End Class
