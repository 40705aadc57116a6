Imports VideoConverterUltimate.MediaPlayer

Public Class PicturePlayer
    Inherits PictureBox

    Private _fileName As String

    Public Sub New()
        SizeMode = PictureBoxSizeMode.Zoom
    End Sub

    ''' <summary>
    ''' The file shown by the player; setting it loads the file into this picture box's player.
    ''' </summary>
    Public Property FileName As String
        Get
            Return _fileName
        End Get
        Set(value As String)
            _fileName = value
            Dim components As New PlayerComponents(Me)
            If Not Zenvitor.Components.GlobalPlayerComponents.ComponentsCache.ContainsKey(Me) Then PlayerService.Register(components)
            PlayerService.SetParameters(components, If(String.IsNullOrEmpty(value), Nothing, New Apowersoft.Media.FFMpeg.ConvertTask(value)))
        End Set
    End Property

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

End Class
