' Shows a vertical volume slider as a popup window that sits on a separate layered background
' form. On load the background takes this form's owner and becomes its owner, sized larger by
' ToOwnerPadding. After that, visibility and location changes are copied to it, so the pair shows,
' hides and moves together. Slider and mute changes are passed on as VolumeValueChanged and
' VolumeMutedChanged, with Nothing as sender and arguments.
Imports VideoConverterUltimate.Controls.Custom
Imports System.ComponentModel
Imports AppCore.FormExtension

Namespace TrackBars

Public Class VolumeVertical

  Private bkgForm As VolumeVerticalBkg

  Public Sub New()
    InitializeComponent()
    ' Created after InitializeComponent, so location changes raised during it find bkgForm still
    ' Nothing, which OnLocationChanged checks for.
    bkgForm = New VolumeVerticalBkg()
  End Sub

  <DefaultValue(False)>
  Property Muted As Boolean
    Get
      Return muted_
    End Get
    Set
      ' Setting the same value again raises no event.
      If Value = muted_ Then Return
      muted_ = Value
      SetMuteButtonStyle(Value)
      RaiseEvent VolumeMutedChanged(Nothing, Nothing)
    End Set
  End Property
  Dim muted_ As Boolean

  Public Shadows Property Size As System.Drawing.Size
    Get
      Return MyBase.Size
    End Get
    Set(value As System.Drawing.Size)
      MyBase.Size = value
    End Set
  End Property

  Property VolumeValue As Integer
    Get
      Return trackbar.Value
    End Get
    Set(value As Integer)
      trackbar.Value = value
    End Set
  End Property

  ''' <summary>The volume, as the volume button reads and writes it; the same as VolumeValue.</summary>
  Property Value As Integer
    Get
      Return VolumeValue
    End Get
    Set(value As Integer)
      VolumeValue = value
    End Set
  End Property

  ''' <summary>False shows the slider inside a container instead of as its own window.</summary>
  Property ShowAsForm As Boolean
    Get
      Return TopLevel
    End Get
    Set(value As Boolean)
      TopLevel = value
    End Set
  End Property

  Public Overloads Sub SetLocation(bottomCenter As Point)
    ' The popup's bottom edge ends up 12 pixels (the background's bottom padding) above the point,
    ' and the popup is centred on it horizontally: with Width 40, Height 100 and point (200, 300)
    ' the location becomes (180, 188).
    bottomCenter.Y = bottomCenter.Y - Me.Height - VolumeVerticalBkg.ToOwnerPadding.Bottom
    bottomCenter.X -= Me.Width \ 2
    Me.Location = bottomCenter
  End Sub

  Protected Overrides Sub OnLoad(e As EventArgs)
    MyBase.OnLoad(e)
    bkgForm.Owner = Me.Owner
    bkgForm.Height = Me.Height + VolumeVerticalBkg.ToOwnerPadding.Bottom
    bkgForm.Width = Me.Width + VolumeVerticalBkg.ToOwnerPadding.Horizontal
    ' Being owned by the background keeps the slider above it.
    Me.Owner = bkgForm
    AddHandler trackbar.ValueChanged, AddressOf trackbar_ValueChanged
    SetMuteButtonStyle(Muted)
  End Sub

  Private Sub SetMuteButtonStyle(muted As Boolean)
    Dim icon = ICONS.LoadFromResource(If(muted, _
                                         ICONS.GetImg(ICONS.ImageStates.HighlightedAlt, ICONS.UniversalFolder, ICONS.IconSize.Vertical, _
                                                      ICONS.Volume24_off),
                                         ICONS.GetImg(ICONS.ImageStates.DefaultAlt, ICONS.UniversalFolder, ICONS.IconSize.Vertical, _
                                                      ICONS.Volume24)))
  End Sub

  Protected Overrides Sub OnVisibleChanged(e As EventArgs)
    MyBase.OnVisibleChanged(e)
    bkgForm.Visible = Me.Visible
    ' Taking focus lets OnDeactivate hide the popup once the user clicks elsewhere.
    If Me.Visible Then Focus()
  End Sub

  Protected Overrides Sub OnDeactivate(e As EventArgs)
    MyBase.OnDeactivate(e)
    Me.Visible = False
  End Sub

  Public Event VolumeMutedChanged As EventHandler
  Public Event VolumeValueChanged As EventHandler

  Private Sub trackbar_ValueChanged(sender As Object, e As EventArgs)
    RaiseEvent VolumeValueChanged(Nothing, Nothing)
  End Sub

  Protected Overrides Sub OnLocationChanged(e As EventArgs)
    MyBase.OnLocationChanged(e)
    If bkgForm IsNot Nothing Then
      Dim bkgLocation As Point = Me.Location
      ' The background is wider by the left plus right padding, so it starts Left pixels further
      ' left and lines up at the top.
      bkgLocation.Offset(-VolumeVerticalBkg.ToOwnerPadding.Left, 0)
      bkgForm.Location = bkgLocation
    End If
  End Sub

End Class

End Namespace
