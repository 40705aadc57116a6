Public Class PicturePlayer
    Inherits PictureBox

    ''' <summary>
    ''' The file shown by the player.
    ''' </summary>
    Public Property FileName As String

    ''' <summary>
    ''' Length of the file in 100 ns ticks.
    ''' </summary>
    Public Property Duration As Long

    Public Property FullScreen As Boolean

    ''' <summary>
    ''' Shown behind the frames, such as while nothing plays.
    ''' </summary>
    Public Property BackImage As Image

    ''' <summary>
    ''' The frame on show.
    ''' </summary>
    Public Property CurrentImage As Image
        Get
            Return Image
        End Get
        Set(value As Image)
            Image = value
        End Set
    End Property

    Public Property CanDrawControlBox As Boolean

    Public Property FitToScreenWindow As Boolean

    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
        ' Width always wins, so a request of 200 by 150 becomes 200 by 200.
        If width <> height Then height = width
        MyBase.SetBoundsCore(x, y, width, height, specified)
    End Sub
End Class
