Imports Apowersoft.Media.FFMpeg

''' <summary>
''' The segments chosen in FormTrim, held as ClipRange values in 100 ns ticks; Clips gives them in
''' the media library's form for ConvertTask.CutClips.
''' </summary>
Public Class ClipRangeList

    Private ReadOnly _ranges As New List(Of ClipRange)

    Public ReadOnly Property Clips As IEnumerable(Of CutClip)
        Get
            Return _ranges.Select(Function(r) New CutClip(TimeSpan.FromTicks(r.Left), TimeSpan.FromTicks(r.Right)))
        End Get
    End Property

    ''' <summary>
    ''' The segments as text, e.g. "00:00:02-00:00:05, 00:00:07-00:00:08".
    ''' </summary>
    Public ReadOnly Property ClipText As String
        Get
            Return String.Join(", ", Clips.Select(Function(c) c.Start.ToString("hh\:mm\:ss") & "-" & c.Stop.ToString("hh\:mm\:ss")))
        End Get
    End Property

    ''' <summary>
    ''' A start after the stop gives the same segment as the two the other way round.
    ''' </summary>
    Public Sub AddClip(start As TimeSpan, [stop] As TimeSpan)
        _ranges.Add(New ClipRange With {.Left = Math.Min(start.Ticks, [stop].Ticks), .Right = Math.Max(start.Ticks, [stop].Ticks)})
    End Sub

    Public Sub Clear()
        _ranges.Clear()
    End Sub

End Class
