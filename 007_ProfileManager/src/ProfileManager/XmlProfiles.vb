' Maps the FormatCodecProfile XML root: Format elements sit directly under the root, while codecs
' and channels are wrapped in Codecs and Channels container elements.
Imports System.Xml.Serialization

Namespace ProfileManager
    <XmlRoot("FormatCodecProfile")> _
    Public Class XmlProfiles
        <XmlElement("Format")> _
        Public Profiles() As Profile
        <XmlArray("Codecs")> _
        <XmlArrayItem("Codec")> _
        Public Codecs() As CodecInfo
        <XmlArray("Channels")> _
        <XmlArrayItem("Channel")> _
        Public Channels() As ChannelInfo


    End Class
End Namespace
