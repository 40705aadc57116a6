' A user control that lets the user pick a profile and one of its presets. The constructor
' deserializes profile definitions from the XML text in Documents.profile into XmlProfiles, fills
' the shared codec and channel tables, and keeps the profile array privately. The Video, Audio,
' Device and Recently buttons fill listProfile with a filtered subset. Selecting a profile fills
' listPreset. Clicking a preset stores a single-preset profile in CurProfile, closes any enclosing
' ToolStripDropDown and raises Click_.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Resources
Imports AppCore
Imports ProfileManager.ProFileControls

Namespace ProfileManager
Public Class ProfileBox

    ''' <summary>
    ''' Raised at the end of every preset click, after CurProfile has been updated and any hosting
    ''' drop-down closed, so handlers can read CurProfile.
    ''' </summary>
    Public Event Click_ As EventHandler
    Public Event DoubleClick_ As EventHandler

    Public Shared Property FormatInfomations As Dictionary(Of String, String)

    ''' <summary>
    ''' Holds a Profile whose Presets array has one element, the clicked preset, or is Nothing when
    ''' no preset was selected; the filter buttons use it to restore the selection.
    ''' </summary>
    Public Property CurProfile As Profile

    ''' <summary>
    ''' Stays Nothing if deserialization yields no XmlProfiles; the Video, Audio and Device filters
    ''' then set the profile list to Nothing.
    ''' </summary>
    Private Property Profiles As Profile()
    Private getProfilesByType As Func(Of Profile, Boolean)
    Private getAudiosByType As Func(Of Profile, Boolean)
    Private getDevicesByType As Func(Of Profile, Boolean)

    Private m_selType As Integer = 0

#Region "Constructor"

    Public Sub New()

        InitializeComponent()

        ' Repaints the whole control on every resize, with double buffering to limit flicker.
        DoubleBuffered = True

        ResizeRedraw = True

        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.Opaque, False)

        Dim sr As New StringReader(Documents.profile)
        Dim xsettings As New XmlReaderSettings()
        xsettings.IgnoreComments = True
        xsettings.IgnoreWhitespace = True
        ' CloseInput makes disposing the XmlReader also close the StringReader.
        xsettings.CloseInput = True
        Using xr As XmlReader = XmlReader.Create(sr, xsettings)
            Dim serializer As XmlSerializer = New XmlSerializer(GetType(XmlProfiles))
            ' Deserialize throws on malformed XML, and the exception leaves the constructor. A
            ' result of another type becomes Nothing and leaves every target unchanged.
            Dim loaded As XmlProfiles = TryCast(serializer.Deserialize(xr), XmlProfiles)
            If loaded IsNot Nothing Then
                ' These tables are Shared, so each new ProfileBox overwrites them for all
                ' instances.
                CodecInfo.Codecs = loaded.Codecs
                ChannelInfo.Channels = loaded.Channels
                Me.Profiles = loaded.Profiles
            End If
        End Using

        ' Must run after Profiles is filled, because the video filter reads it.
        InitEven()

    End Sub
#End Region

#Region "Init"

    Private Sub InitialComponent()
        Font = AppFont.Font8
    End Sub

    Private Sub InitEven()
        ' Opens on the video filter, so the box shows profiles and the first one's presets; the
        ' first preset is the choice until another is clicked.
        btnVideo_Click(btnVideo, EventArgs.Empty)
        If listPreset.Items.Length > 0 Then
            listPreset.SelectedIndex = 0
            Presets_Click(listPreset, EventArgs.Empty)
        End If
    End Sub

#End Region


#Region "Events"

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' When the wheel turns over listProfile while listPreset has focus, focus moves to
    ''' listProfile. Marking the event handled stops listPreset from scrolling too. The point is
    ''' converted from the sender's coordinates through the screen into this control's client
    ''' coordinates to compare with Bounds.
    ''' </summary>
    Private Sub listPreset_MouseWheel(sender As Object, e As MouseEventArgs) Handles listPreset.MouseWheel
        If listProfile.CanFocus AndAlso Not listProfile.ContainsFocus Then
            If listProfile.Bounds.Contains(PointToClient(DirectCast(sender, Control).PointToScreen(e.Location))) Then
                listProfile.Focus()
                If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
                    DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub Presets_Click(sender As Object, e As EventArgs) Handles listPreset.Click

        ' CurProfile changes only for a ListBox sender, but the drop-down close and Click_ below
        ' happen for any sender.
        If TypeOf sender Is ListBox Then
            Dim selProfile As Profile = TryCast(listProfile.SelectedItem, Profile)
            If selProfile IsNot Nothing Then
                ' Presets is assigned on a new Profile built from selProfile, not on the object
                ' held in Profiles.
                Dim nProfile As New Profile(selProfile)
                nProfile.Presets = If(listPreset.SelectedItem Is Nothing, Nothing, New ProfilePreset() {TryCast(listPreset.SelectedItem, ProfilePreset)})
                CurProfile = nProfile
            End If
        End If

        ' Walks up the parent chain to the nearest ToolStripDropDown. If there is none, the loop
        ' ends at Nothing and nothing is closed.
        Dim myParentToolStripDropDown As Control = Parent
        While myParentToolStripDropDown IsNot Nothing AndAlso Not TypeOf myParentToolStripDropDown Is ToolStripDropDown
            myParentToolStripDropDown = myParentToolStripDropDown.Parent
        End While
        If myParentToolStripDropDown IsNot Nothing Then
            TryCast(myParentToolStripDropDown, ToolStripDropDown).Close()
        End If

        RaiseEvent Click_(Me, e)
    End Sub

    Private Sub listPreset_DoubleClick(sender As Object, e As EventArgs) Handles listPreset.DoubleClick
        RaiseEvent DoubleClick_(Me, e)
    End Sub

    Private Sub listProfile_MouseWheel(sender As Object, e As MouseEventArgs) Handles listProfile.MouseWheel
        If listPreset.CanFocus AndAlso Not listPreset.ContainsFocus Then
            If listPreset.Bounds.Contains(PointToClient(DirectCast(sender, Control).PointToScreen(e.Location))) Then
                listPreset.Focus()
                If TypeOf e Is System.Windows.Forms.HandledMouseEventArgs Then
                    DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub listProfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listProfile.SelectedIndexChanged
        Dim listbox As ListBox = TryCast(sender, ListBox)
        If listbox IsNot Nothing Then
            ' Becomes Nothing when no profile is selected.
            listPreset.Item = TryCast(listbox.SelectedItem, Profile)
            ' When the chosen profile equals CurProfile by Profile's = operator, its stored preset
            ' is reselected. For example, returning to a filter after choosing a preset shows that
            ' preset highlighted again.
            If listPreset.Item IsNot Nothing AndAlso listPreset.Item = CurProfile AndAlso CurProfile.Presets IsNot Nothing AndAlso CurProfile.Presets.Length > 0 Then
                listPreset.SelectedItem = CurProfile.Presets(0)
            End If
        End If
    End Sub

    Private Sub btnVideo_Click(sender As Object, e As EventArgs) Handles btnVideo.Click

        ' Any exception in this filter is caught and ignored, leaving the lists as they stood when
        ' it was thrown.
        Try
            Dim filteredProfiles As Profile() = If((Profiles Is Nothing), Nothing, Profiles.Where(Function(p) p.Type = Profile.FormatType.Video).ToArray())

            listProfile.Items = filteredProfiles
            If listProfile.CanFocus AndAlso Not listProfile.ContainsFocus Then
                listProfile.Focus()
            End If

            ' If CurProfile is not in the filtered list, the index stays -1 and the next step
            ' picks the first item. For example, an audio CurProfile under the Video filter
            ' selects the first video profile.
            listProfile.SelectedItem = CurProfile

            ' Items is Nothing when Profiles is Nothing, hence the null check before Length.
            If listProfile.SelectedIndex = -1 AndAlso listProfile.Items IsNot Nothing AndAlso listProfile.Items.Length > 0 Then
                listProfile.SelectedIndex = 0
            End If

        Catch ex As Exception

        End Try


    End Sub


    Private Sub btnRecently_Click(sender As Object, e As EventArgs) Handles btnRecently.Click
        ' Only the last choice is kept, so this filter lists the profile of CurProfile.
        listProfile.Items = If(Profiles Is Nothing, Nothing, Profiles.Where(Function(p) p = CurProfile).ToArray())
        If listProfile.Items.Length > 0 Then listProfile.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same steps as the video filter, but without a Try, so exceptions reach the caller.
    ''' </summary>
    Private Sub btnAudio_Click(sender As Object, e As EventArgs) Handles btnAudio.Click
        Dim filteredProfiles As Profile() = If((Profiles Is Nothing), Nothing, Profiles.Where(Function(p) p.Type = Profile.FormatType.Audio).ToArray())

        listProfile.Items = filteredProfiles
        If listProfile.CanFocus AndAlso Not listProfile.ContainsFocus Then
            listProfile.Focus()
        End If

        listProfile.SelectedItem = CurProfile

        If listProfile.SelectedIndex = -1 AndAlso listProfile.Items IsNot Nothing AndAlso listProfile.Items.Length > 0 Then
            listProfile.SelectedIndex = 0
        End If

    End Sub

    Private Sub btnDevice_Click(sender As Object, e As EventArgs) Handles btnDevice.Click

        ' Same steps as the video filter, keeping only Device profiles, and also without a Try.
        Dim filteredProfiles As Profile() = If((Profiles Is Nothing), Nothing, Profiles.Where(Function(p) p.Type = Profile.FormatType.Device).ToArray())

        listProfile.Items = filteredProfiles
        If listProfile.CanFocus AndAlso Not listProfile.ContainsFocus Then
            listProfile.Focus()
        End If

        listProfile.SelectedItem = CurProfile

        If listProfile.SelectedIndex = -1 AndAlso listProfile.Items IsNot Nothing AndAlso listProfile.Items.Length > 0 Then
            listProfile.SelectedIndex = 0
        End If

    End Sub

    Private Sub picOpenBox_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub picSaveAs_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub listProfile_Click(sender As Object, e As EventArgs) Handles listProfile.Click



    End Sub

#End Region


End Class
End Namespace
