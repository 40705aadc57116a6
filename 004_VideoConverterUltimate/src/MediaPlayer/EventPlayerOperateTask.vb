Namespace MediaPlayer

    ''' <summary>
    ''' What a window asks of its preview player.
    ''' </summary>
    Public Enum PlayerCmd
        ''' <summary>Load the task into the player.</summary>
        Load
        ''' <summary>Stop the preview.</summary>
        StopPreview
    End Enum

    ''' <summary>
    ''' A command for the preview player of the window that sends it, with the task it concerns.
    ''' </summary>
    Public Class EventPlayerOperateTask
        Inherits EventArgs

        Public ReadOnly Property Cmd As PlayerCmd

        ''' <summary>
        ''' Nothing for commands that need no task, such as StopPreview.
        ''' </summary>
        Public ReadOnly Property Task As TaskItem

        Public Sub New(cmd As PlayerCmd, Optional task As TaskItem = Nothing)
            Me.Cmd = cmd
            Me.Task = task
        End Sub

    End Class

End Namespace
