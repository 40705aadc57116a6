' Defines channel and codec entries that can be read from XML, and gives each type a shared list.
' Each list is loaded once, in the type's static constructor, by deserializing Documents.profile
' as XmlProfiles. Any parse error is swallowed, so the shared array stays Nothing when the profile
' is bad or deserializes to nothing. The static constructors do not run again after a later
' Documents.Refresh. Channels compare by name and codecs by name plus type, both ignoring case,
' and hashing follows the same rule.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace ProfileManager
<Serializable()> _
Public Class ChannelInfo : Implements IEquatable(Of ChannelInfo)

    ''' <summary>
    ''' Filled only by the static constructor from the profile's Channels element; Nothing if
    ''' loading failed.
    ''' </summary>
    <XmlIgnore()> _
    Public Shared Channels() As ChannelInfo

    <XmlAttribute()> _
    Public Name As String
    <XmlText()> _
    Public Value As String

    Shared Sub New()
        Try
            Using xr As XmlReader = XmlReader.Create(New StringReader(Documents.profile), New XmlReaderSettings() With {.IgnoreComments = True,
                .IgnoreWhitespace = True, .CloseInput = True})
                Dim loaded As XmlProfiles = TryCast(New XmlSerializer(GetType(XmlProfiles)).Deserialize(xr), XmlProfiles)
                If loaded IsNot Nothing Then
                    Channels = loaded.Channels
                End If
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only Name counts, ignoring case, so two channels with the same name but different Value are
    ''' equal.
    ''' </summary>
    Public Overloads Function Equals(other As ChannelInfo) As Boolean Implements IEquatable(Of ChannelInfo).Equals
        If other Is Nothing Then Return False
        If Me Is other Then Return True

        Return String.Equals(Me.Name, other.Name, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Overrides Function Equals([obj] As [Object]) As Boolean
        If [obj] Is Nothing Then Return False
        If Me Is [obj] Then Return True
        ' Requires an exact runtime type match, so an instance of a derived class never equals a
        ' base instance.
        If Not [obj].[GetType]() Is Me.[GetType]() Then Return False
        Return Me.Equals(DirectCast([obj], ChannelInfo))
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Matches the case-insensitive equality, and a Nothing name hashes to 0.
        If Me.Name Is Nothing Then Return 0
        Return StringComparer.OrdinalIgnoreCase.GetHashCode(Me.Name)
    End Function

    Public Overloads Shared Operator =(left As ChannelInfo, right As ChannelInfo) As Boolean
        ' This resolves to the shared Object.Equals, which treats two Nothing values as equal and
        ' one Nothing as unequal before calling the instance Equals.
        Return Equals(left, right)
    End Operator

    Public Shared Operator <>(left As ChannelInfo, right As ChannelInfo) As Boolean
        Return Not Equals(left, right)
    End Operator
End Class

<Serializable()> _
Public Class CodecInfo : Implements IEquatable(Of CodecInfo)

    <XmlIgnore()> _
    Public Shared Codecs() As CodecInfo

    <XmlAttribute()> _
    Public Name As String
    <XmlAttribute()> _
    Public Type As String
    <XmlAttribute("FK")> _
    Public ForeignKey As String
    <XmlText()> _
    Public Value As String

    Shared Sub New()
        Try
            Using xr As XmlReader = XmlReader.Create(New StringReader(Documents.profile), New XmlReaderSettings() With {.IgnoreComments = True,
                .IgnoreWhitespace = True, .CloseInput = True})
                Dim loaded As XmlProfiles = TryCast(New XmlSerializer(GetType(XmlProfiles)).Deserialize(xr), XmlProfiles)
                If loaded IsNot Nothing Then
                    Codecs = loaded.Codecs
                End If
            End Using
        Catch
        End Try
    End Sub

    Public Overloads Function Equals(other As CodecInfo) As Boolean Implements IEquatable(Of CodecInfo).Equals
        If other Is Nothing Then Return False
        If Me Is other Then Return True
        ' Name and Type are both compared ignoring case; ForeignKey and Value play no part in
        ' equality.
        Return String.Equals(Me.Name, other.Name, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(Me.Type, other.Type, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Overrides Function Equals([obj] As [Object]) As Boolean
        If [obj] Is Nothing Then Return False
        If Me Is [obj] Then Return True
        If Not [obj].[GetType]() Is Me.[GetType]() Then Return False
        Return Me.Equals(DirectCast([obj], CodecInfo))
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' The name hash is widened to Long and multiplied by 397, then taken Mod Integer.MaxValue
        ' so CInt cannot overflow, and finally XORed with the type hash. For example, name hash 10
        ' and type hash 3 give 3970 XOR 3 = 3969.
        Return CInt((CLng(If((Me.Name IsNot Nothing), StringComparer.OrdinalIgnoreCase.GetHashCode(Me.Name), 0)) * 397) Mod Integer.MaxValue) Xor (If((Me.Type IsNot Nothing), StringComparer.OrdinalIgnoreCase.GetHashCode(Me.Type), 0))
    End Function

    Public Overloads Shared Operator =(left As CodecInfo, right As CodecInfo) As Boolean
        Return Equals(left, right)
    End Operator

    Public Shared Operator <>(left As CodecInfo, right As CodecInfo) As Boolean
        Return Not Equals(left, right)
    End Operator
End Class
End Namespace
