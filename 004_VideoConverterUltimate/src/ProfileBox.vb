' A user control that keeps a current profile and a private profile array, and paints its
' background from resources when it loads. It re-raises the preset list's click and double-click
' as its own Click_ and DoubleClick_ events. Assigning the profile array calls LoadSkins straight
' away. A nested serializable class exposes one shared instance whose three checks return True.
Imports ProfileManager
Imports VideoConverterUltimate.ProFileControls
Public Class ProfileBox
    Inherits UserControl
#Region "Private members"

    Private mCur As Profile

    Public Event Click_ As EventHandler
    Public Event DoubleClick_ As EventHandler
#End Region

    ''' <summary>
    ''' Shared backing field, so one dictionary serves every ProfileBox instance; it stays Nothing
    ''' until something assigns it.
    ''' </summary>
    Private Shared _FormatInfomations As Dictionary(Of String, String)
    Public Shared Property FormatInfomations As Dictionary(Of String, String)
        Get
            Return _FormatInfomations
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            _FormatInfomations = value
        End Set
    End Property

    Private _profiles As Profile()
    ''' <summary>
    ''' Getting or setting only reads or writes mCur; assigning a profile does not change either
    ''' list's selection.
    ''' </summary>
    Public Property CurProfile As Profile
        Get
            Return mCur
        End Get
        Set(ByVal value As Profile)
            mCur = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the array before calling LoadSkins, so LoadSkins can already read the new
    ''' value through _profiles.
    ''' </summary>
    Private Property Profiles As Profile()
        Get
            Return _profiles
        End Get
        Set(ByVal value As Profile())
            _profiles = value
            LoadSkins()
        End Set
    End Property

#Region "Constructor"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

    Private n As Integer
    Private Sub LoadSkins()

    End Sub
    Private Sub UpdateLanguage()


    End Sub

    Private Sub UpdateLayout()

    End Sub

#Region "Event handler"
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The base call comes first, so Load handlers run before the background image is set, and
        ' that image replaces any background they set.
        MyBase.OnLoad(e)

        Me.BackgroundImage = My.Resources.ResProfile.fruit
    End Sub

    Private Sub listPreset_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)

    End Sub

    Private Sub listPreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listPreset.Clicked
        ' Subscribers receive the preset list's SelectedItem as sender, not this control, so they
        ' must cast sender to that item's type.
        RaiseEvent Click_(Me.listPreset.SelectedItem, e)
    End Sub

    Private Sub listPreset_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listPreset.DoubleClicked
        ' Same contract as Click_: sender is the selected preset item.
        RaiseEvent DoubleClick_(Me.listPreset.SelectedItem, e)
    End Sub

    Private Sub listProfile_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles listProfile.MouseWheel


    End Sub

    Private Sub listProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listProfile.SelectedIndexChanged

    End Sub

    Private Sub btnVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVideo.Clicked

    End Sub
    Private Sub btnRecently_BSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecently.Clicked

    End Sub

    Private Sub btnAudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAudio.Clicked

    End Sub
    Private Sub btnDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDevice.Clicked

    End Sub
    Private Sub btnAudio_BSelected(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnDevice_BSelected(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region

    <Serializable()> _
    Friend NotInheritable Class cc
        ''' <summary>
        ''' Built once in the shared constructor, so every caller gets this same instance; sx, sy
        ''' and sz return True for any profile, including Nothing.
        ''' </summary>
        Public Shared ReadOnly st As cc
        Shared Sub New()
            st = New cc
        End Sub
        Friend Function sx(ByVal profile As Profile) As Boolean
            Return True
        End Function
        Friend Function sy(ByVal profile As Profile) As Boolean
            Return True
        End Function
        Friend Function sz(ByVal profile As Profile) As Boolean
            Return True
        End Function
    End Class

End Class
