' Holds the data classes of a profile preset: a ProfilePreset owns one current ProfileVideo and
' ProfileAudio plus arrays of alternatives, and audio and subtitle profiles can carry StreamInfo
' lists. Each class gets value equality through IEquatable, an Object.Equals override that rejects
' other runtime types, a GetHashCode built from the same fields, and =/<> operators that go
' through Object.Equals, so Nothing on either side compares without error. Copy constructors
' rebuild nested info objects and pass arrays through DeepCopyHelper.DeepClone instead of sharing
' the source references. SubtitleCharSet fills a shared charset table from XML text once, before
' the type is first used.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports Zenvitor.Media.FFMpeg
Imports AppCore
Imports Cloning


Namespace ProfileManager
    ''' <summary>
    ''' Only Codec, Channels, SampleRate and BitRate are written to XML, as attributes; StreamInfos,
    ''' AudioInfo and IsNew are XmlIgnore and are lost on an XML round trip. Two shared sentinels
    ''' exist: Empty, which is blank, and New, which has IsNew set and gets special treatment in the
    ''' equality rules.
    ''' </summary>
    <Serializable>
    Public Class ProfileAudio
        Implements IEquatable(Of ProfileAudio)

        ''' <summary>
        ''' Every caller gets this one object, so writing to its public fields changes it for all of
        ''' them.
        ''' </summary>
        <XmlIgnore>
        Public Shared ReadOnly Empty As ProfileAudio

        Shared Sub New()
            Empty = New ProfileAudio()
        End Sub

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Nothing for other leaves a blank instance rather than failing. AudioInfo is rebuilt
        ''' through ExternalAudioInfo's constructor rather than shared by reference, and StreamInfos
        ''' goes through DeepCopyHelper.DeepClone.
        ''' </summary>
        Public Sub New(ByVal other As ProfileAudio)
            If other Is Nothing Then Return

            Codec = other.Codec
            Channels = other.Channels
            SampleRate = other.SampleRate
            BitRate = other.BitRate
            IsNew = other.IsNew

            AudioInfo = If(other.AudioInfo Is Nothing, Nothing, New ExternalAudioInfo(other.AudioInfo))
            StreamInfos = DeepCopyHelper.DeepClone(Of StreamInfo())(other.StreamInfos)
        End Sub

        ''' <summary>
        ''' Keeps info by reference; ToString then shows that info instead of the codec fields.
        ''' </summary>
        Public Sub New(ByVal info As ExternalAudioInfo)
            AudioInfo = info
        End Sub

        ''' <summary>
        ''' Codec is the only one of these strings that takes part in Equals and GetHashCode, and it
        ''' is compared without regard to case.
        ''' </summary>
        <XmlAttribute>
        Public Codec As String
        <XmlAttribute>
        Public Channels As String
        <XmlAttribute>
        Public SampleRate As String
        <XmlAttribute>
        Public BitRate As String

        <XmlIgnore>
        <CLSCompliant(False)>
        Public StreamInfos As StreamInfo()

        <XmlIgnore>
        Public Property AudioInfo As ExternalAudioInfo

        ''' <summary>
        ''' True only when IsNew is not set and there is no codec text, no AudioInfo and no streams;
        ''' a Nothing StreamInfos and a zero-length one both count as having no streams.
        ''' </summary>
        <XmlIgnore>
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Not IsNew AndAlso AudioInfo Is Nothing AndAlso String.IsNullOrEmpty(Codec) AndAlso _
                       String.IsNullOrEmpty(Channels) AndAlso String.IsNullOrEmpty(SampleRate) AndAlso _
                       String.IsNullOrEmpty(BitRate) AndAlso (StreamInfos Is Nothing OrElse StreamInfos.Length = 0)
            End Get
        End Property

        ''' <summary>
        ''' Marker for a new audio profile; any instance with IsNew set equals this one, whatever
        ''' its other fields hold.
        ''' </summary>
        <XmlIgnore>
        Public Shared ReadOnly [New] As ProfileAudio = New ProfileAudio() With { _
            .IsNew = True _
        }

        <XmlIgnore>
        Public Property IsNew As Boolean


        ''' <summary>
        ''' The IsNew check comes first, so all new-profile markers compare equal without looking at
        ''' any field. Otherwise Codec is compared ignoring case, StreamInfos element by element
        ''' through StreamInfo.Equals (a Nothing array matches only Nothing, not an empty array),
        ''' and AudioInfo through its own Equals. Channels, SampleRate and BitRate play no part, so
        ''' 'aac' at 128 equals 'AAC' at 192.
        ''' </summary>
        Public Overloads Function Equals(ByVal other As ProfileAudio) As Boolean Implements IEquatable(Of ProfileAudio).Equals
            If other Is Nothing Then Return False
            If ReferenceEquals(Me, other) Then Return True
            If IsNew <> other.IsNew Then
                Return False
            End If
            If IsNew Then Return True

            Return String.Equals(Codec, other.Codec, StringComparison.OrdinalIgnoreCase) AndAlso _
                   StructuralComparisons.StructuralEqualityComparer.Equals(StreamInfos, other.StreamInfos) AndAlso _
                   Object.Equals(AudioInfo, other.AudioInfo)
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            ' The exact runtime type check stops a subclass instance from equaling a base
            ' instance, which keeps equality symmetric.
            If obj.GetType() <> Me.GetType() Then
                Return False
            End If
            Return Equals(DirectCast(obj, ProfileAudio))
        End Function

        ''' <summary>
        ''' Follows Equals: every IsNew instance hashes to True.GetHashCode(), which is 1. Otherwise
        ''' IsNew (0 here), the case-insensitive Codec hash, the structural StreamInfos hash and the
        ''' AudioInfo hash are folded with multiply-by-397 and Xor in Long, so no step overflows.
        ''' The And mask then keeps the low 31 bits, so CInt always succeeds and the result is never
        ''' negative. With every field Nothing the result is 0.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer
            If IsNew Then
                Return IsNew.GetHashCode()
            End If
            Return CInt(((((((CLng(IsNew.GetHashCode()) * 397) Xor (If(Not Codec Is Nothing, StringComparer.OrdinalIgnoreCase.GetHashCode(Codec), 0))) * 397) Xor StructuralComparisons.StructuralEqualityComparer.GetHashCode(StreamInfos)) * 397 Xor (If(AudioInfo Is Nothing, 0, AudioInfo.GetHashCode()))) And &H7FFFFFFFL))
        End Function

        Public Shared Operator =(ByVal left As ProfileAudio, ByVal right As ProfileAudio) As Boolean
            Return Object.Equals(left, right)
        End Operator

        Public Shared Operator <>(ByVal left As ProfileAudio, ByVal right As ProfileAudio) As Boolean
            Return Not Object.Equals(left, right)
        End Operator

        ''' <summary>
        ''' Checks run from the most special case down: Empty text, then the New marker, then
        ''' AudioInfo's own text, and only then the codec fields. For Codec 'aac', BitRate '128' and
        ''' SampleRate '44100' this gives 'aac 128kbps 44100Hz ' followed by the DisplayString built
        ''' from Channels.
        ''' </summary>
        Public Overrides Function ToString() As String
            If IsEmpty Then
                Return AppLang.GetLang("Empty", "Empty")
            End If
            If IsNew Then
                Return AppLang.GetLang("New_Audio_Profile", "New Audio Profile") & "..."
            End If
            If AudioInfo IsNot Nothing Then
                Return AudioInfo.ToString()
            End If
            Return String.Format("{0} {1}kbps {2}Hz {3}", Codec, BitRate, SampleRate, New DisplayString(Channels))
        End Function
    End Class

    ''' <summary>
    ''' Subtitle counterpart of ProfileAudio, with the same Empty and New sentinels and the same
    ''' IsNew equality rule, but described by a SubtitleInfo instead of codec strings; none of its
    ''' members is marked XmlIgnore.
    ''' </summary>
    <Serializable>
    Public Class ProfileSubtitle
        Implements IEquatable(Of ProfileSubtitle)

        Public Shared ReadOnly Empty As New ProfileSubtitle()
        Public Shared ReadOnly [New] As New ProfileSubtitle() With { _
            .IsNew = True _
        }

        <CLSCompliant(False)>
        Public StreamInfos As StreamInfo()

        ''' <summary>
        ''' Called without an argument, this yields a blank instance; otherwise it keeps the given
        ''' SubtitleInfo by reference.
        ''' </summary>
        Public Sub New(Optional ByVal info As SubtitleInfo = Nothing)
            SubInfo = info
        End Sub

        ReadOnly Property IsEmpty As Boolean
            Get
                Return Not IsNew AndAlso SubInfo Is Nothing AndAlso If(StreamInfos Is Nothing, True, StreamInfos.Length = 0)
            End Get
        End Property
        Property IsNew As Boolean
        Property SubInfo As SubtitleInfo


        ''' <summary>
        ''' Copies IsNew, and passes SubInfo and StreamInfos through DeepCopyHelper.DeepClone
        ''' instead of assigning the references; Nothing for other leaves a blank instance.
        ''' </summary>
        Public Sub New(ByVal other As ProfileSubtitle)
            If other Is Nothing Then Return

            IsNew = other.IsNew

            SubInfo = DeepCopyHelper.DeepClone(Of SubtitleInfo)(other.SubInfo)
            StreamInfos = DeepCopyHelper.DeepClone(Of StreamInfo())(other.StreamInfos)
        End Sub


        ''' <summary>
        ''' Any two IsNew instances are equal regardless of content. Otherwise StreamInfos must
        ''' match element by element (Nothing matches only Nothing), and SubInfo must match through
        ''' its own Equals.
        ''' </summary>
        Overloads Function Equals([other] As ProfileSubtitle) As Boolean Implements IEquatable(Of ProfileSubtitle).Equals
            If [other] Is Nothing Then Return False
            If ReferenceEquals(Me, [other]) Then Return True

            If IsNew <> other.IsNew Then
                Return False
            End If
            If IsNew Then Return True

            Return StructuralComparisons.StructuralEqualityComparer.Equals(StreamInfos, other.StreamInfos) AndAlso _
                   Object.Equals(SubInfo, other.SubInfo)
        End Function

        Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then Return False
            If ReferenceEquals(Me, obj) Then Return True
            If obj.[GetType]() <> Me.[GetType]() Then Return False

            Return Equals(DirectCast(obj, ProfileSubtitle))
        End Function

        ''' <summary>
        ''' IsNew instances all hash to 1. Other instances fold IsNew, the structural StreamInfos
        ''' hash and the SubInfo hash with factor 397 in Long, then mask to 31 bits so the value
        ''' fits an Integer and is never negative.
        ''' </summary>
        Overrides Function GetHashCode() As Integer
            If IsNew Then
                Return IsNew.GetHashCode()
            End If

            Return CInt((((CLng(IsNew.GetHashCode()) * 397) Xor StructuralComparisons.StructuralEqualityComparer.GetHashCode(StreamInfos)) * 397 Xor If(SubInfo Is Nothing, 0, SubInfo.GetHashCode())) And &H7FFFFFFFL)
        End Function

        Shared Operator =(left As ProfileSubtitle, right As ProfileSubtitle) As Boolean
            Return Object.Equals(left, right)
        End Operator

        Shared Operator <>(left As ProfileSubtitle, right As ProfileSubtitle) As Boolean
            Return Not Object.Equals(left, right)
        End Operator


        ''' <summary>
        ''' A profile that has streams but no SubInfo is not empty, so it falls through to
        ''' MyBase.ToString(), which gives the type name.
        ''' </summary>
        Overrides Function ToString() As String
            If IsEmpty Then
                Return AppLang.GetLang("Empty", "Empty")
            End If
            If IsNew Then
                Return AppLang.GetLang("New_Subtitle_Profile", "New Subtitle Profile") & "..."
            End If
            If SubInfo Is Nothing Then
                Return MyBase.ToString()
            End If
            Return SubInfo.ToString()
        End Function
    End Class

    ''' <summary>
    ''' All six values are XML attributes, but equality and hashing look only at Codec, ignoring
    ''' case, so profiles with the same codec and different sizes or rates are equal.
    ''' </summary>
    <Serializable>
    Public Class ProfileVideo
        Implements IEquatable(Of ProfileVideo)

        <XmlAttribute>
        Public Codec As String
        <XmlAttribute>
        Public Height As String
        <XmlAttribute>
        Public Width As String
        <XmlAttribute>
        Public FrameRate As String
        <XmlAttribute>
        Public BitRate As String
        <XmlAttribute>
        Public FrameSize As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Nothing for other leaves every field Nothing.
        ''' </summary>
        Public Sub New(ByVal other As ProfileVideo)
            If other Is Nothing Then Return

            Codec = other.Codec
            Height = other.Height
            Width = other.Width
            FrameRate = other.FrameRate
            BitRate = other.BitRate
            FrameSize = other.FrameSize
        End Sub

        Public Overloads Function Equals(ByVal other As ProfileVideo) As Boolean Implements IEquatable(Of ProfileVideo).Equals
            If other Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            Return String.Equals(Codec, other.Codec, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            If obj.GetType() <> Me.GetType() Then
                Return False
            End If
            Return Equals(DirectCast(obj, ProfileVideo))
        End Function

        ''' <summary>
        ''' The case-insensitive comparer makes 'H264' and 'h264' hash alike, as Equals requires.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer
            Return If(Codec Is Nothing, 0, StringComparer.OrdinalIgnoreCase.GetHashCode(Codec))
        End Function

        Public Shared Operator =(ByVal left As ProfileVideo, ByVal right As ProfileVideo) As Boolean
            Return Object.Equals(left, right)
        End Operator

        Public Shared Operator <>(ByVal left As ProfileVideo, ByVal right As ProfileVideo) As Boolean
            Return Not Object.Equals(left, right)
        End Operator
    End Class

    ''' <summary>
    ''' Identity is Guid plus Name. The alternative lists are written as an Audios or Videos element
    ''' that wraps one Item element per entry.
    ''' </summary>
    <Serializable>
    Public Class ProfilePreset
        Implements IEquatable(Of ProfilePreset)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Videos and Audios go through DeepCopyHelper.DeepClone, while Video and Audio go through
        ''' their copy constructors. A Nothing Video or Audio in the source therefore becomes a
        ''' blank object in the copy, not Nothing, and that Audio's IsEmpty is True.
        ''' </summary>
        Public Sub New(ByVal other As ProfilePreset)
            If other Is Nothing Then Return

            Guid = other.Guid
            Name = other.Name
            Extension = other.Extension
            [Default] = other.[Default]
            ImageName = other.ImageName
            Key = other.Key
            Videos = DeepCopyHelper.DeepClone(Of ProfileVideo())(other.Videos)
            Audios = DeepCopyHelper.DeepClone(Of ProfileAudio())(other.Audios)
            Video = New ProfileVideo(other.Video)
            Audio = New ProfileAudio(other.Audio)
        End Sub

        <XmlElement>
        Public Video As ProfileVideo
        <XmlElement>
        Public Audio As ProfileAudio
        <XmlArray("Audios")>
        <XmlArrayItem("Item")>
        Public Audios As ProfileAudio()
        ''' <summary>
        ''' XmlSerializer leaves the Guid attribute out when the field equals this declared default.
        ''' </summary>
        <DefaultValue(GetType(Guid), "00000000000000000000000000000000")>
        <XmlAttribute>
        Public Guid As Guid
        <XmlAttribute>
        Public Name As String
        <XmlAttribute>
        Public Extension As String
        <XmlAttribute>
        Public [Default] As String
        <XmlAttribute>
        Public ImageName As String
        <XmlAttribute>
        Public Key As String

        <XmlArrayItem("Item")>
        <XmlArray("Videos")>
        Public Videos As ProfileVideo()

        ''' <summary>
        ''' Name is compared ordinally and with case. Extension, Key, ImageName and the video and
        ''' audio contents are ignored.
        ''' </summary>
        Public Overloads Function Equals(ByVal other As ProfilePreset) As Boolean Implements IEquatable(Of ProfilePreset).Equals
            If other Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            Return Guid.Equals(other.Guid) AndAlso String.Equals(Name, other.Name)
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            If obj.GetType() <> Me.GetType() Then
                Return False
            End If
            Return Equals(DirectCast(obj, ProfilePreset))
        End Function

        Public Overrides Function GetHashCode() As Integer
            ' The Guid hash times 397, Xor the Name hash, is computed in Long and masked to 31
            ' bits, so CInt cannot overflow and the result is never negative.
            Return CInt(((CLng(Guid.GetHashCode()) * 397) Xor (If(Name Is Nothing, 0, Name.GetHashCode()))) And &H7FFFFFFFL)
        End Function

        Public Shared Operator =(ByVal left As ProfilePreset, ByVal right As ProfilePreset) As Boolean
            Return Object.Equals(left, right)
        End Operator

        Public Shared Operator <>(ByVal left As ProfilePreset, ByVal right As ProfilePreset) As Boolean
            Return Not Object.Equals(left, right)
        End Operator
    End Class

    ''' <summary>
    ''' Serializable form of the FFMpeg StreamInfo, with widening conversions in both directions so
    ''' either form can be assigned where the other is expected.
    ''' </summary>
    <Serializable>
    Public Class StreamInfo
        Implements IEquatable(Of StreamInfo)

        <CLSCompliant(False)>
        Public CodecID As AVCodecID
        Public CodecName As String
        Public Index As Integer
        Public Language As String

        Public Overloads Function Equals(ByVal other As StreamInfo) As Boolean Implements IEquatable(Of StreamInfo).Equals
            If other Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            ' All four fields must match; CodecName and Language compare ordinally with case, and
            ' Nothing equals only Nothing.
            Return CodecID = other.CodecID AndAlso String.Equals(CodecName, other.CodecName) AndAlso Index = other.Index AndAlso String.Equals(Language, other.Language)
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            If obj.GetType() <> Me.GetType() Then
                Return False
            End If
            Return Equals(DirectCast(obj, StreamInfo))
        End Function

        Public Overrides Function GetHashCode() As Integer
            ' Uses the same fold as the profile classes but with factor 141. Example: with both
            ' strings Nothing, a CodecID whose numeric value is 0 and Index 2, ((0*141 Xor 0)*141
            ' Xor 2)*141 Xor 0 gives 282, which the mask leaves unchanged.
            Return CInt(((((CLng(CInt(CodecID)) * 141) Xor (If(CodecName Is Nothing, 0, CodecName.GetHashCode()))) * 141 Xor Index) * 141 Xor (If(Language Is Nothing, 0, Language.GetHashCode()))) And &H7FFFFFFFL)
        End Function

        Public Shared Operator =(ByVal left As StreamInfo, ByVal right As StreamInfo) As Boolean
            Return Object.Equals(left, right)
        End Operator

        ''' <summary>
        ''' Copies the four fields into the wrapper's snake_case members; Nothing converts to
        ''' Nothing.
        ''' </summary>
        <CLSCompliant(False)>
        Public Shared Widening Operator CType(ByVal info As StreamInfo) As Zenvitor.Media.FFMpeg.StreamInfo
            If info Is Nothing Then
                Return Nothing
            End If
            Dim s As New Zenvitor.Media.FFMpeg.StreamInfo()
            s.stream_index = info.Index
            s.language = info.Language
            s.codec_name = info.CodecName
            s.codec_id = info.CodecID
            Return s
        End Operator

        ''' <summary>
        ''' Reverse of the conversion above, mapping field by field.
        ''' </summary>
        <CLSCompliant(False)>
        Public Shared Widening Operator CType(ByVal info As Zenvitor.Media.FFMpeg.StreamInfo) As StreamInfo
            Dim s As New StreamInfo()
            s.Index = info.stream_index
            s.Language = info.language
            s.CodecName = info.codec_name
            s.CodecID = info.codec_id
            Return s
        End Operator

        Public Shared Operator <>(ByVal left As StreamInfo, ByVal right As StreamInfo) As Boolean
            Return Not Object.Equals(left, right)
        End Operator

        ''' <summary>
        ''' CodecName 'aac', Index 1 and Language 'eng' give 'aac (1, eng)'; with an empty language
        ''' the result is 'aac (1)'.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format("{0} ({1}{2})", CodecName, Index, If(String.IsNullOrEmpty(Language), String.Empty, ", " & Language))
        End Function
    End Class

    ''' <summary>
    ''' A charset and the encodings it offers; the whole table lives in the shared CharSets array.
    ''' Equality and hashing use Name only, ignoring case.
    ''' </summary>
    Public Class SubtitleCharSet
        Implements IEquatable(Of SubtitleCharSet)

        ''' <summary>
        ''' Documents.charset is parsed as XML and deserialized as an XmlCharset; CloseInput makes
        ''' disposing the XmlReader also close the StringReader. Every exception is swallowed, so
        ''' CharSets stays Nothing when the text is missing or malformed, and readers of CharSets
        ''' must allow for that.
        ''' </summary>
        Shared Sub New()
            Try
                Dim reader = New StringReader(Documents.charset)
                Dim settings As New XmlReaderSettings()
                settings.IgnoreComments = True
                settings.IgnoreWhitespace = True
                settings.CloseInput = True

                Using xmlInput = XmlReader.Create(reader, settings)
                    Dim charsetList = TryCast(New XmlSerializer(GetType(XmlCharset)).Deserialize(xmlInput), XmlCharset)
                    If charsetList IsNot Nothing Then
                        CharSets = charsetList.CharSets
                    End If
                End Using
            Catch
            End Try
        End Sub

        <XmlIgnore>
        Public Shared CharSets As SubtitleCharSet()

        ''' <summary>
        ''' XmlElement on an array writes each item as a repeated Encoding element directly inside
        ''' the charset element, with no wrapping element.
        ''' </summary>
        <XmlElement("Encoding")>
        Public Encodings As SubtitleEncoding()
        <XmlAttribute>
        Public Name As String
        <XmlAttribute>
        Public Key As String

        Public Sub New()
        End Sub

        Public Overloads Function Equals(other As SubtitleCharSet) As Boolean Implements IEquatable(Of SubtitleCharSet).Equals
            If other Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            Return [String].Equals(Name, other.Name, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            If obj.[GetType]() <> Me.[GetType]() Then
                Return False
            End If
            Return Equals(DirectCast(obj, SubtitleCharSet))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return If(Name Is Nothing, 0, StringComparer.OrdinalIgnoreCase.GetHashCode(Name))
        End Function

        Public Shared Operator =(left As SubtitleCharSet, right As SubtitleCharSet) As Boolean
            Return Object.Equals(left, right)
        End Operator

        Public Shared Operator <>(left As SubtitleCharSet, right As SubtitleCharSet) As Boolean
            Return Not Object.Equals(left, right)
        End Operator
    End Class

    ''' <summary>
    ''' Two encodings are equal when their CodecPage matches ignoring case, even if their Name
    ''' differs, and the hash uses CodecPage the same way.
    ''' </summary>
    Public Class SubtitleEncoding
        Implements IEquatable(Of SubtitleEncoding)

        Public Sub New()
        End Sub

        <XmlAttribute>
        Public Name As String
        <XmlAttribute>
        Public CodecPage As String

        Public Overloads Function Equals(other As SubtitleEncoding) As Boolean Implements IEquatable(Of SubtitleEncoding).Equals
            If other Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, other) Then
                Return True
            End If
            Return [String].Equals(CodecPage, other.CodecPage, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If ReferenceEquals(Me, obj) Then
                Return True
            End If
            If obj.[GetType]() <> Me.[GetType]() Then
                Return False
            End If
            Return Equals(DirectCast(obj, SubtitleEncoding))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return If(CodecPage Is Nothing, 0, StringComparer.OrdinalIgnoreCase.GetHashCode(CodecPage))
        End Function

        Public Shared Operator =(left As SubtitleEncoding, right As SubtitleEncoding) As Boolean
            Return Object.Equals(left, right)
        End Operator

        Public Shared Operator <>(left As SubtitleEncoding, right As SubtitleEncoding) As Boolean
            Return Not Object.Equals(left, right)
        End Operator
    End Class
End Namespace
