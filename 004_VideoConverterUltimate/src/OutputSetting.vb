''' <summary>
''' The output of a TaskItem as its row shows it: container format, frame size and bit rates (bits
''' per second; 0 where unknown).
''' </summary>
Public Class OutputSetting

    Public Sub New(format As String, videoSize As String, videoBitRate As Integer, audioBitRate As Integer)
        Me.Format = format
        VideoSetting = New VideoOutputSetting With {.NewVideoSize = videoSize, .VideoBitRate = videoBitRate}
        AudioSetting = New AudioOutputSetting With {.AudioBitRate = audioBitRate}
    End Sub

    Public ReadOnly Property Format As String
    Public ReadOnly Property VideoSetting As VideoOutputSetting
    Public ReadOnly Property AudioSetting As AudioOutputSetting

    Public Class VideoOutputSetting
        Public Property NewVideoSize As String
        Public Property VideoBitRate As Integer
    End Class

    Public Class AudioOutputSetting
        Public Property AudioBitRate As Integer
    End Class

End Class
