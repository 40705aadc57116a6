Imports System.Reflection
Imports Apowersoft.Media.FFMpeg
Imports ProfileManager.ProFileControls

''' <summary>
''' The profile picker as a host shows it: tabs list the shipped profiles, a preset click hands on
''' the choice. The box keeps its lists Friend, so they are found by name.
''' </summary>
Public Class ProfileManagerTests

    ''' <summary>
    ''' Controls.Find with True searches the whole child tree, and Single throws when the name
    ''' matches no control or more than one, so a renamed or duplicated child fails here; DirectCast
    ''' then throws if the control is of another type.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(box As Control, name As String) As T
        Return DirectCast(box.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Raises a control's Click as a mouse click would.</summary>
    Private Shared Sub Click(c As Control)
        ' OnClick is Protected on Control, so reflection with NonPublic and Instance is needed to
        ' call it; this raises Click without the focus or mouse messages a real click would bring.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Draws one row through the list's own DrawItem handlers into a bitmap.</summary>
    Private Shared Function DrawRow(list As ListBox, index As Integer, state As DrawItemState) As Bitmap
        ' The bitmap is as wide as the list and one item tall, so it holds exactly one row and
        ' pixel (2, 2) falls inside it.
        Dim bmp As New Bitmap(list.Width, list.ItemHeight)
        Using g = Graphics.FromImage(bmp)
            ' The bounds start at the origin whatever the index, because the bitmap holds only
            ' this row.
            Dim args As New DrawItemEventArgs(g, list.Font, New Rectangle(0, 0, bmp.Width, bmp.Height), index, state)
            ' OnDrawItem is Protected too; invoking it runs every DrawItem handler attached to the
            ' list, drawing into the bitmap instead of the screen.
            GetType(ListBox).GetMethod("OnDrawItem", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(list, {args})
        End Using
        ' The caller owns the returned bitmap and must dispose it.
        Return bmp
    End Function

    ''' <summary>
    ''' Two overloads are needed because the profile list and the preset list expose items of
    ''' different types.
    ''' </summary>
    Private Shared Function Names(list As ImageListBoxProfile) As String()
        Return list.Items.Select(Function(p) p.Name).ToArray()
    End Function

    Private Shared Function Names(list As ImageListBoxPreset) As String()
        Return list.Items.Select(Function(p) p.Name).ToArray()
    End Function

    <Fact>
    Public Sub TabsListTheShippedProfilesAndTheirPresets()
        Using form As New Form(), box As New ProfileBox()
            form.Controls.Add(box)
            ' Showing the form creates the window handles of the box and its lists before they are
            ' searched and drawn.
            form.Show()
            Dim profiles = Find(Of ImageListBoxProfile)(box, "listProfile")
            Dim presets = Find(Of ImageListBoxPreset)(box, "listPreset")

            ' Opens on the video tab with the first profile chosen.
            Assert.Equal({"MP4", "AVI", "MKV", "MOV", "WMV", "WebM"}, Names(profiles))
            Assert.Equal({"Same as source", "HD 720p", "HD 1080p"}, Names(presets))

            ' The button switches the tab, so both lists are refilled and the presets follow the
            ' new tab's first profile.
            Click(Find(Of Button)(box, "btnAudio"))
            Assert.Equal({"MP3", "WAV"}, Names(profiles))
            Assert.Equal({"High quality", "Standard"}, Names(presets))
            Click(Find(Of Button)(box, "btnDevice"))
            Assert.Equal({"Mobile phone"}, Names(profiles))

            ' Rows paint with the blank placeholder icons; the selected profile row gets its
            ' own background.
            Dim row = DrawRow(profiles, 0, DrawItemState.Selected)
            ' Colors are compared as ARGB because GetPixel returns an unnamed Color, which Color
            ' equality would not match against a named one.
            Assert.Equal(profiles.DownBackColor.ToArgb(), row.GetPixel(2, 2).ToArgb())
            ' The unselected preset row is drawn only to show that painting succeeds; its bitmap
            ' is disposed at once.
            DrawRow(presets, 0, DrawItemState.None).Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub PresetClickHandsOnTheChosenProfileAndKeepsIt()
        Using form As New Form(), box As New ProfileBox()
            form.Controls.Add(box)
            form.Show()
            Dim profiles = Find(Of ImageListBoxProfile)(box, "listProfile")
            Dim presets = Find(Of ImageListBoxPreset)(box, "listPreset")
            Dim clicked As Object = Nothing
            AddHandler box.Click_, Sub(s, e) clicked = s

            ' On the video tab index 2 is MKV (after MP4 and AVI), and preset index 1 is HD 720p.
            profiles.SelectedIndex = 2
            presets.SelectedIndex = 1
            ' The click goes to the preset list itself; the box then raises Click_ with itself as
            ' sender.
            Click(presets)

            Assert.Same(box, clicked)
            Assert.Equal("MKV", box.CurProfile.Name)
            ' Single fails unless CurProfile keeps exactly one preset, the chosen one.
            Dim preset = box.CurProfile.Presets.Single()
            Assert.Equal("HD 720p", preset.Name)
            Assert.Equal("1280", preset.Video.Width)
            ' CurProfile is a separate object from the listed item, so changing it leaves the
            ' list's profile as it was.
            Assert.NotSame(profiles.SelectedItem, box.CurProfile)

            ' Leaving the tab and coming back finds the choice again, as does the Recently tab.
            Click(Find(Of Button)(box, "btnAudio"))
            Click(Find(Of Button)(box, "btnVideo"))
            Assert.Equal("MKV", DirectCast(profiles.SelectedItem, Profile).Name)
            Assert.Equal("HD 720p", DirectCast(presets.SelectedItem, ProfilePreset).Name)
            ' The Recently tab shows only MKV, the one profile chosen on this new box.
            Click(Find(Of Button)(box, "btnRecently"))
            Assert.Equal({"MKV"}, Names(profiles))
        End Using
    End Sub

    <Fact>
    Public Sub CopiedProfileHoldsEqualValuesInItsOwnObjects()
        ' The font object is kept so the copy's SubtitleParams can be shown to be another
        ' instance.
        Dim font As New FontParam()
        Dim source As New Profile() With {
            .Name = "MP4", .Extension = "mp4", .Type = Profile.FormatType.Device,
            .Audios = {New ProfileAudio(New ExternalAudioInfo() With {.AudioPath = "a.mp3", .Duration = 42}) With {.Codec = "aac", .StreamInfos = {New StreamInfo() With {.Index = 1}}}},
            .Presets = {New ProfilePreset() With {.Name = "HD", .Guid = Guid.NewGuid(), .Video = New ProfileVideo() With {.Codec = "libx264", .Width = "1280"}}},
            .Subtitles = {New ProfileSubtitle(New SubtitleInfo() With {.SubtitlesPath = "a.srt", .CodePage = 65001, .SubtitleParams = font}) With {
                .StreamInfos = {New StreamInfo() With {.Index = 2, .Language = "eng", .CodecName = "subrip"}}}}}

        Dim copy As New Profile(source)

        Assert.Equal(Profile.FormatType.Device, copy.Type)
        Assert.Equal(42, copy.Audios(0).AudioInfo.Duration)
        ' Copies with equal streams in their own arrays are equal profiles.
        Assert.Equal(source.Audios(0), copy.Audios(0))
        Assert.Equal(source.Subtitles(0), copy.Subtitles(0))
        ' Equal subtitles must also hash alike, or hash-based collections would treat the copy as
        ' a different key.
        Assert.Equal(source.Subtitles(0).GetHashCode(), copy.Subtitles(0).GetHashCode())
        Assert.Equal("1280", copy.Presets(0).Video.Width)
        Assert.Equal(source.Presets(0), copy.Presets(0))
        Dim subInfo = copy.Subtitles(0).SubInfo
        Assert.Equal(65001, subInfo.CodePage)
        Assert.Equal(source.Subtitles(0).StreamInfos(0), copy.Subtitles(0).StreamInfos(0))
        Assert.NotSame(source.Subtitles(0).SubInfo, subInfo)
        Assert.IsType(Of FontParam)(subInfo.SubtitleParams)
        ' The copy holds its own FontParam, of the same type as the source's but a different
        ' object.
        Assert.NotSame(font, subInfo.SubtitleParams)
    End Sub

    <Fact>
    Public Sub DocumentsGiveCodecChannelAndCharsetTables()
        Dim doc As XmlProfiles
        ' The profile document is read as text and deserialized into XmlProfiles.
        Using reader As New IO.StringReader(Documents.profile)
            doc = DirectCast(New Xml.Serialization.XmlSerializer(GetType(XmlProfiles)).Deserialize(reader), XmlProfiles)
        End Using
        ' Every codec a format or preset names is in the codec table under its type.
        For Each p In doc.Profiles
            Dim audios = p.Audios.Concat(p.Presets.Select(Function(s) s.Audio)).Select(Function(a) a.Codec)
            ' A new CodecInfo is built for each codec, so Contains matches only when CodecInfo
            ' compares by Name and Type rather than by reference.
            Assert.All(audios, Sub(c) Assert.Contains(New CodecInfo() With {.Name = c, .Type = "Audio"}, doc.Codecs))
            ' Audio-type formats are checked only for their audio codecs.
            If p.Type = Profile.FormatType.Audio Then Continue For
            Dim videos = p.Videos.Concat(p.Presets.Select(Function(s) s.Video)).Select(Function(v) v.Codec)
            Assert.All(videos, Sub(c) Assert.Contains(New CodecInfo() With {.Name = c, .Type = "Video"}, doc.Codecs))
        Next
        Assert.Equal("Stereo", ChannelInfo.Channels.Single(Function(c) c.Name = "2").Value)
        ' CodecPage is compared as the string "65001", the same code page the copy test uses.
        Assert.Contains(SubtitleCharSet.CharSets.SelectMany(Function(c) c.Encodings), Function(e) e.CodecPage = "65001")
    End Sub
End Class
