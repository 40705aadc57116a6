Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Cloning

Namespace ProfileManager
<Serializable> Public Class Profile
    Implements IEquatable(Of Profile)
    <XmlArray("Audios")> <XmlArrayItem("Item")> Public Audios As ProfileAudio()
    <XmlAttribute> Public Name As String
    <XmlAttribute> Public Extension As String
    <XmlAttribute> Public ImageName As String
    <XmlArray("Presets")> <XmlArrayItem("Preset")> Public Presets As ProfilePreset()
    ''' <summary>
    ''' Not saved to XML, so subtitles are lost on a save and reload, though the copy constructor
    ''' keeps them.
    ''' </summary>
    <XmlIgnore> Public Subtitles As ProfileSubtitle()
    ''' <summary>
    ''' A Video type is left out of the XML, and a missing attribute reads back as Video.
    ''' </summary>
    <XmlAttribute> <DefaultValue(FormatType.Video)> Public [Type] As FormatType
    <XmlArray("Videos")> <XmlArrayItem("Item")> Public Videos As ProfileVideo()

    Public Sub New()
    End Sub

    Public Sub New(other As Profile)
        If other Is Nothing Then Return

        Name = other.Name
        Extension = other.Extension
        ImageName = other.ImageName
        [Type] = other.Type

        Audios = DeepCopyHelper.DeepClone(Of ProfileAudio())(other.Audios)
        Videos = DeepCopyHelper.DeepClone(Of ProfileVideo())(other.Videos)
        Presets = DeepCopyHelper.DeepClone(Of ProfilePreset())(other.Presets)
        Subtitles = DeepCopyHelper.DeepClone(Of ProfileSubtitle())(other.Subtitles)
    End Sub

    ''' <summary>
    ''' ffmpeg video output options of the first preset (in a picked profile, the chosen one): encoder,
    ''' frame size, frame rate and bit rate in kbps. An audio format drops the video stream.
    ''' </summary>
    Public ReadOnly Property Vf As String
        Get
            If [Type] = FormatType.Audio Then Return "-vn"
            Dim v = If(Presets IsNot Nothing AndAlso Presets.Length > 0, Presets(0).Video, Nothing)
            If v Is Nothing Then Return Nothing
            Dim size = If(String.IsNullOrEmpty(v.Width) OrElse String.IsNullOrEmpty(v.Height), Nothing, v.Width & "x" & v.Height)
            Return JoinOptions("-c:v", v.Codec, "-s", size, "-r", v.FrameRate, "-b:v", If(String.IsNullOrEmpty(v.BitRate), Nothing, v.BitRate & "k"))
        End Get
    End Property

    ''' <summary>
    ''' ffmpeg audio output options of the first preset: encoder, channels, sample rate and bit rate in kbps.
    ''' </summary>
    Public ReadOnly Property Af As String
        Get
            Dim a = If(Presets IsNot Nothing AndAlso Presets.Length > 0, Presets(0).Audio, Nothing)
            If a Is Nothing Then Return Nothing
            Return JoinOptions("-c:a", a.Codec, "-ac", a.Channels, "-ar", a.SampleRate, "-b:a", If(String.IsNullOrEmpty(a.BitRate), Nothing, a.BitRate & "k"))
        End Get
    End Property

    ''' <summary>
    ''' The folder output of this format goes to when no other folder can be used: a folder named after
    ''' the format in the user's videos folder.
    ''' </summary>
    Public ReadOnly Property AutoFolder As String
        Get
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyVideos), If(Name, String.Empty))
        End Get
    End Property

    ''' <summary>Pairs of option and value; a pair whose value is empty is left out.</summary>
    Private Shared Function JoinOptions(ParamArray pairs As String()) As String
        Dim parts As New List(Of String)
        For i = 0 To pairs.Length - 2 Step 2
            If Not String.IsNullOrEmpty(pairs(i + 1)) Then parts.Add(pairs(i) & " " & pairs(i + 1))
        Next
        Return String.Join(" ", parts)
    End Function

    Public Overloads Function Equals(other As Profile) As Boolean Implements IEquatable(Of Profile).Equals
        If other Is Nothing Then Return False
        If Object.ReferenceEquals(Me, other) Then Return True

        Return String.Equals(Extension, other.Extension) AndAlso String.Equals(Name, other.Name)
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then Return False
        If Object.ReferenceEquals(Me, obj) Then Return True
        ' The exact type must match, so a subclass never equals a plain Profile with the same name
        ' and extension.
        If Not obj.GetType() Is Me.GetType() Then Return False

        Return Equals(CType(obj, Profile))
    End Function

    ''' <summary>
    ''' Uses only Extension and Name, the same fields Equals compares; keep the two in step.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        ' Multiplying by 397 in Long and masking keeps the low 32 bits, because VB checks Integer
        ' overflow by default; the next line folds values above Integer.MaxValue back to negative,
        ' e.g. 2147483648 becomes -2147483648.
        Dim hash As Long = (CLng(If(Extension IsNot Nothing, Extension.GetHashCode(), 0)) * 397) And &HFFFFFFFFL
        If hash > Integer.MaxValue Then hash -= &H100000000L
        Return (CInt(hash) Xor (If(Name IsNot Nothing, Name.GetHashCode(), 0)))
    End Function

    Public Shared Operator =(left As Profile, right As Profile) As Boolean
        Return Object.Equals(left, right)
    End Operator

    Public Shared Operator <>(left As Profile, right As Profile) As Boolean
        Return Not Object.Equals(left, right)
    End Operator

    Public Enum FormatType
        Video
        Audio
        Device
    End Enum
End Class
End Namespace
