' Serializable record of an external audio file path and its duration. Equality uses the path
' alone, ignoring case. Implicit conversions map it to and from the FFMpeg library's
' ExternalAudioInfo, carrying both fields.
Namespace ProfileManager
<Serializable()> _
Public Class ExternalAudioInfo : Implements IEquatable(Of ExternalAudioInfo)
    Public AudioPath As String
    Public Duration As Long

    Public Sub New()
    End Sub

    Public Sub New(other As ExternalAudioInfo)
        ' Given Nothing, the copy keeps its default values, a Nothing path and zero duration,
        ' instead of throwing.
        If other Is Nothing Then Return

        AudioPath = other.AudioPath
        Duration = other.Duration
    End Sub

    Public Overloads Function Equals(other As ExternalAudioInfo) As Boolean Implements IEquatable(Of ExternalAudioInfo).Equals
        If other Is Nothing Then Return False
        If Me Is other Then Return True

        ' Duration is ignored, so two entries for the same file with different durations are
        ' equal; GetHashCode uses the same case-insensitive path.
        Return String.Equals(Me.AudioPath, other.AudioPath, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Overrides Function Equals([obj] As [Object]) As Boolean
        If [obj] Is Nothing Then Return False
        If Me Is [obj] Then Return True
        If Not [obj].[GetType]() Is Me.[GetType]() Then Return False
        Return Me.Equals(DirectCast([obj], ExternalAudioInfo))
    End Function

    Public Overrides Function GetHashCode() As Integer
        If Me.AudioPath Is Nothing Then Return 0
        Return StringComparer.OrdinalIgnoreCase.GetHashCode(Me.AudioPath)
    End Function

    Public Shared Operator =(left As ExternalAudioInfo, right As ExternalAudioInfo) As Boolean
        Return Equals(left, right)
    End Operator

    <CLSCompliant(False)> _
    Public Shared Widening Operator CType(info As ExternalAudioInfo) As Zenvitor.Media.FFMpeg.ExternalAudioInfo
        ' Nothing converts to Nothing in both directions, so optional values can pass through the
        ' conversion.
        If info Is Nothing Then
            Return Nothing
        End If

        Return New Zenvitor.Media.FFMpeg.ExternalAudioInfo(info.AudioPath, info.Duration)
    End Operator

    <CLSCompliant(False)> _
    Public Shared Widening Operator CType(info As Zenvitor.Media.FFMpeg.ExternalAudioInfo) As ExternalAudioInfo
        If info Is Nothing Then
            Return Nothing
        End If

        Dim ret = New ExternalAudioInfo()
        ret.AudioPath = info.audio_path
        ret.Duration = info.duration
        Return ret
    End Operator

    Public Shared Operator <>(left As ExternalAudioInfo, right As ExternalAudioInfo) As Boolean
        Return Not Equals(left, right)
    End Operator

    Public Overrides Function ToString() As String
        If Me.AudioPath Is Nothing Then
            Return MyBase.ToString()
        End If

        ' Shows only the file name, for example "a\b\track.mp3" gives "track.mp3"; with no path it
        ' falls back to the type name.
        Return IO.Path.GetFileName(Me.AudioPath)
    End Function
End Class
End Namespace
