''' <summary>
''' Picture box subclass with an empty parameterless constructor and no added members.
''' </summary>
Public Class PictureBoxEx
    Inherits PictureBox

    Public Sub New()
    End Sub

End Class
