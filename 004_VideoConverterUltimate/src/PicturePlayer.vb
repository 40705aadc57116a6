Public Class PicturePlayer
    Inherits PictureBox
    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
        ' Width always wins, so a request of 200 by 150 becomes 200 by 200.
        If width <> height Then height = width
        MyBase.SetBoundsCore(x, y, width, height, specified)
    End Sub
End Class
