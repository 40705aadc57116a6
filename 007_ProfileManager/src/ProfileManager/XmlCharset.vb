' Root of the XML charset list; each CharSet element becomes one SubtitleCharSet.
Imports System.Xml.Serialization

Namespace ProfileManager
    <XmlRoot("CharSetProfile")> _
    Public Class XmlCharset
        <XmlElement("CharSet")> _
        Public CharSets() As SubtitleCharSet
    End Class
End Namespace
