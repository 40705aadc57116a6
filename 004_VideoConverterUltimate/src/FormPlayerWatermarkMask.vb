''' <summary>
''' The frame laid over a player to place and size a watermark; its TargetRectangle is the
''' watermark's rectangle on the player.
''' </summary>
Public Class FormPlayerWatermarkMask
    Inherits FormPlayerMask

    Public Sub New(parentControl As Control)
        MyBase.New(parentControl)
    End Sub

End Class
