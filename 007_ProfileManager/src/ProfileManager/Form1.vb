' Reads profile settings from the XML string Documents.profile when the form loads and keeps one
' Profile as the current one. The XML is deserialized into XmlProfiles, whose codecs and channels
' are stored in the shared CodecInfo and ChannelInfo holders, and whose first profile becomes
' CurProfile. If no profile comes out of the XML, a built-in default profile is used instead. Each
' button click then adds a ProfileBox bound to that current profile.
Imports System.Xml
Imports System.Xml.Serialization

Namespace ProfileManager
Public Class Form1

    Private v_curProfile As Profile

    Public Property CurProfile As Profile
        Get
            Return v_curProfile
        End Get
        Set(value As Profile)
            v_curProfile = value
        End Set
    End Property

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim sr As System.IO.StringReader = New System.IO.StringReader(Documents.profile)
            Dim settings As New XmlReaderSettings()
            settings.IgnoreComments = True
            settings.IgnoreWhitespace = True
            ' With CloseInput set, disposing the reader at the end of the Using block also closes
            ' the StringReader.
            settings.CloseInput = True
            Using reader As XmlReader = System.Xml.XmlReader.Create(sr, settings)
                Dim obj As Object = New XmlSerializer(GetType(XmlProfiles)).Deserialize(reader)
                Dim p As XmlProfiles = TryCast(obj, XmlProfiles)
                If (p IsNot Nothing) Then
                    CodecInfo.Codecs = p.Codecs
                    ChannelInfo.Channels = p.Channels
                    ' Only the first profile is taken. A missing or empty array leaves CurProfile
                    ' unchanged, so the default below is applied.
                    If p.Profiles IsNot Nothing AndAlso p.Profiles.Length <> 0 Then CurProfile = p.Profiles(0)
                End If
            End Using
        Catch ex As Exception
        End Try
        ' This runs whether or not parsing succeeded, because the Catch discards every exception.
        ' A malformed document on first load therefore arrives here with v_curProfile still
        ' Nothing.
        Dim prof As Profile = Me.v_curProfile
        If prof Is Nothing Then
            prof = New Profile() With {.Name = "Default profile",
                       .Extension = "mp4",
                       .Presets = New ProfilePreset() {New ProfilePreset() With {.Name = "iPhone",
                                              .Video = New ProfileVideo() With {.Codec = "libx264"},
                                              .Audio = New ProfileAudio() With {.Codec = "libfaac"}}}}
        End If
        Me.v_curProfile = prof
        CurProfile = prof
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Every click adds another box that shares the same Profile instance, and earlier boxes
        ' stay on the form.
        Dim box As New ProfileBox With {.Dock = DockStyle.None, .CurProfile = CurProfile}
        Me.Controls.Add(box)
    End Sub

End Class
End Namespace
