' Holds one subtitle track's settings as a serializable value whose identity is its file path
' alone, compared without regard to case. Equals, GetHashCode and the = and <> operators all
' reduce to that path comparison, so two instances with different code pages or font settings
' still count as equal. Two widening conversions move each field to and from the FFMpeg library's
' own subtitle type, turning Nothing into Nothing.
Imports Apowersoft.Media.FFMpeg

Namespace ProfileManager
    <Serializable()> _
    Public Class SubtitleInfo
        Implements IEquatable(Of SubtitleInfo)

        Public SubtitlesPath As String
        Public SubtitlesType As String
        Public CodePage As Integer
        <CLSCompliant(False)> _
        Public SubtitleParams As FontParam
        Public SubTempPath As String
        Public Overloads Overrides Function ToString() As String
            ' Shows only the file name, e.g. a path ending in \movies\film.srt yields film.srt;
            ' with no path set it falls back to the type name.
            Return If(SubtitlesPath Is Nothing, MyBase.ToString(), System.IO.Path.GetFileName(SubtitlesPath))
        End Function


        Public Overloads Function Equals(ByVal other As SubtitleInfo) As Boolean Implements IEquatable(Of SubtitleInfo).Equals
            If other Is Nothing Then
                Return False
            End If

            If Me Is other Then
                Return True
            End If

            ' CodePage, SubtitlesType and the other fields play no part here, and two instances
            ' whose paths are both Nothing compare equal.
            Return String.Equals(Me.SubtitlesPath, other.SubtitlesPath, StringComparison.OrdinalIgnoreCase)
        End Function


        Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If Me Is obj Then
                Return True
            End If

            ' Requiring the exact runtime type keeps a derived instance from equalling a base one
            ' and guarantees the cast below succeeds.
            If obj.[GetType]() IsNot Me.[GetType]() Then
                Return False
            End If

            Return Me.Equals(DirectCast(obj, SubtitleInfo))
        End Function

        Public Overrides Function GetHashCode() As Integer
            ' Mirrors Equals: a Nothing path hashes to 0 and paths differing only in case hash
            ' alike, keeping dictionary and set lookups consistent with equality.
            If Me.SubtitlesPath Is Nothing Then
                Return 0
            End If
            Return StringComparer.OrdinalIgnoreCase.GetHashCode(Me.SubtitlesPath)
        End Function

        Public Shared Operator =(ByVal left As SubtitleInfo, ByVal right As SubtitleInfo) As Boolean
            ' Object.Equals deals with Nothing on either side before it reaches the overridden
            ' Equals.
            Return Object.Equals(left, right)
        End Operator

        <CLSCompliant(False)>
        Public Shared Widening Operator CType(ByVal info As SubtitleInfo) As Apowersoft.Media.FFMpeg.SubtitleInfo
            If info Is Nothing Then
                Return Nothing
            End If
            Dim target As New Apowersoft.Media.FFMpeg.SubtitleInfo()
            target.sub_temp_path = info.SubTempPath
            target.subtitles_path = info.SubtitlesPath
            target.subtitles_type = info.SubtitlesType
            target.subtitle_params = info.SubtitleParams
            target.codec_page = info.CodePage
            Return target
        End Operator

        <CLSCompliant(False)>
        Public Shared Widening Operator CType(ByVal info As Apowersoft.Media.FFMpeg.SubtitleInfo) As SubtitleInfo
            If info Is Nothing Then
                Return Nothing
            End If
            Dim target As New SubtitleInfo()
            target.SubTempPath = info.sub_temp_path
            target.SubtitlesPath = info.subtitles_path
            target.SubtitlesType = info.subtitles_type
            target.SubtitleParams = info.subtitle_params
            target.CodePage = info.codec_page
            Return target
        End Operator

        Public Shared Operator <>(ByVal left As SubtitleInfo, ByVal right As SubtitleInfo) As Boolean
            Return Not Object.Equals(left, right)
        End Operator

    End Class
End Namespace
