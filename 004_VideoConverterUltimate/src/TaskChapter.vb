Imports Zenvitor.Media.FFMpeg

''' <summary>
''' The source of a TaskItem as the editors read it: Converter is the item that converts it, and
''' VideoInfo is what probing the source file found (frame size, duration).
''' </summary>
Public Class TaskChapter

    Public Sub New(converter As TaskItem)
        Me.Converter = converter
    End Sub

    Public ReadOnly Property Converter As TaskItem

    Public ReadOnly Property VideoInfo As VideoInfo
        Get
            Return Converter.Task.SourceInfo
        End Get
    End Property

End Class
