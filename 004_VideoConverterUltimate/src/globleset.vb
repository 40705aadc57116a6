''' <summary>
''' The action after converting that TaskControl offers, kept in AppSettings.ConvertFinishTask.
''' </summary>
Public Module globleset

    Public Function IsDoNothingSelected() As Boolean
        Return AppSettings.ConvertFinishTask = AppSettings.FinishTask.None
    End Function

    Public Function IsShutdownSelected() As Boolean
        Return AppSettings.ConvertFinishTask = AppSettings.FinishTask.Shutdown
    End Function

    Public Function IsLockSelected() As Boolean
        Return AppSettings.ConvertFinishTask = AppSettings.FinishTask.Lock
    End Function

    Public Function IsSleepSelected() As Boolean
        Return AppSettings.ConvertFinishTask = AppSettings.FinishTask.Sleep
    End Function

    Public Function IsQuitSelected() As Boolean
        Return AppSettings.ConvertFinishTask = AppSettings.FinishTask.Quit
    End Function

    ''' <summary>
    ''' The item's Tag names its action; the action of a checked item becomes the choice.
    ''' </summary>
    Public Sub SaveTaskSelection(ByVal item As MainMenuItem, ByVal selected As Boolean)
        If selected AndAlso TypeOf item.Tag Is AppSettings.FinishTask Then
            AppSettings.ConvertFinishTask = CInt(item.Tag)
        End If
    End Sub

End Module
