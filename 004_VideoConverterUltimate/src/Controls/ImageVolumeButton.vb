' Image button that shows muted artwork while Muted is set and grayscale artwork when disabled,
' and keeps a VolumeVertical popup in step with its Volume. Value changes in the popup flow into
' Volume. When the popup's visibility changes, RefreshImages redraws and, if DropDownForm is
' visible, pushes Volume back into the popup. Both image getters test Enabled before Muted, so a
' disabled button shows the disabled images whatever the mute state.
Imports System.ComponentModel
Imports VideoConverterUltimate.TrackBars

Namespace Controls
Partial Public Class ImageVolumeButton

    ''' <summary>
    ''' Created once in the constructor and never replaced; its two events drive Volume updates and
    ''' image refreshes.
    ''' </summary>
    Private ReadOnly _volumeTip As VolumeVertical


    Public Sub New()
        InitializeComponent()
        _volumeTip =New VolumeVertical()
        AddHandler _volumeTip.VisibleChanged, AddressOf VolumeTipOnVisibleChanged
        AddHandler _volumeTip.VolumeValueChanged, AddressOf VolumeTipOnVolumeValueChanged
     End Sub


    ''' <summary>
    ''' These flags mark that a disabled image was assigned explicitly; nothing resets them to
    ''' False.
    ''' </summary>
    Private _customDisableImageMuted As Boolean
    Private _customDisableBackgroundImageMuted As Boolean
    Private _disableImageMuted As Image
    Private _disableBackgroundImageMuted As Image
    Private _volume As Integer
    Private _dropDownForm As Form

    ''' <summary>
    ''' True while the sound is off; read when the images are chosen.
    ''' </summary>
    <DefaultValue(False)>
    Public Property Muted As Boolean

    <Browsable(False)> _
    Public Property DropDownForm() As Form

        Get
            Return _dropDownForm
        End Get
        Private Set 
            _dropDownForm = Value
        End Set
    End Property

    Public Property DisableBackgroundImageMuted() As Image
    	Get
    		If (Me._customDisableBackgroundImageMuted = True) Then
    			Return Me._disableBackgroundImageMuted
    		End If
    		' Without a custom image, a gray copy is built from the enabled background on every
    		' read, such as each GetBackgroundImage call while disabled.
    		If (Not Me.BackgroundImageEnabled Is Nothing) Then
    			Return Me.ConvertToGrayScale(Me.BackgroundImageEnabled)
    		End If
    		Return Nothing
    	End Get
    	Set(value As Image)
    		' Assigning Nothing is ignored, so the computed grayscale fallback or an earlier
    		' custom image stays in effect.
    		If (Not value Is Nothing) Then
                Me._disableBackgroundImageMuted = value
                Me._customDisableBackgroundImageMuted = True

            End If
    	End Set
    End Property
    
    Public Property DisableImageMuted() As Image
    	Get
    		If (Me._customDisableImageMuted = True) Then
    			Return Me._disableImageMuted
    		End If
    		If (Not Me.ImageEnabled Is Nothing) Then
    			Return Me.ConvertToGrayScale(Me.ImageEnabled)
    		End If
    		Return Nothing
    	End Get
    	Set(value As Image)
    		If (Not value Is Nothing) Then
    			Me._disableImageMuted = value
    			Me._customDisableImageMuted = True
    		End If
    	End Set
    End Property

    ''' <summary>
    ''' No range check; any Integer is stored and later copied into the popup as is.
    ''' </summary>
    <Bindable(True, BindingDirection.TwoWay)> _
    Public Property Volume() As Integer
        Get
            Return Me._volume
        End Get
        Set 
            Me._volume = Value
        End Set
    End Property

    ''' <summary>
    ''' The same value as Volume.
    ''' </summary>
    <Browsable(False)>
    Public Property Value As Integer
        Get
            Return Volume
        End Get
        Set(value As Integer)
            Volume = value
        End Set
    End Property

    Protected Overrides Function CanDrawBackgroundDesignMode() As Boolean
        Return True
    End Function

    Protected Overrides Function GetBackgroundImage() As Image
        If Not Me.Enabled Then
            Return Me.DisableBackgroundImageMuted
        End If
        ' Muted swaps in the muted image as the enabled one before the base class picks the state
        ' image.
        If Me.Muted Then
            Me.BackgroundImageEnabled = Me.NormalBackgroundImageMuted
        End If
        Return MyBase.GetBackgroundImage()
    End Function

    ''' <summary>
    ''' Follows the same order as GetBackgroundImage, for the foreground image.
    ''' </summary>
    Protected Overrides Function GetImage() As Image
        If Not Me.Enabled Then
            Return Me.DisableImageMuted
        End If
        If Me.Muted Then
            Me.ImageEnabled = Me.NormalImageMuted
        End If
        Return MyBase.GetImage()
    End Function

    Protected Overrides Sub RefreshImages()
        MyBase.RefreshImages()
        ' Only a visible drop-down receives the current Volume.
        If Me._dropDownForm IsNot Nothing AndAlso Me._dropDownForm.Visible Then
            Me._volumeTip.Value = Me.Volume
        End If
    End Sub

    Private Sub VolumeTipOnVisibleChanged(sender As Object, e As System.EventArgs)
        Me.RefreshImages()
    End Sub

    Private Sub VolumeTipOnVolumeValueChanged(sender As Object, e As System.EventArgs)
        ' Copies the popup's value back, the other half of the round trip with RefreshImages.
        Me.Volume = Me._volumeTip.Value
    End Sub

	Public Property DownBackgroundImageMuted() as Image

	Public Property DownImageMuted() as Image

	Public Property HoverBackgroundImageMuted() as Image

	Public Property HoverImageMuted() as Image

	Public Property NormalBackgroundImageMuted() as Image

	Public Property NormalImageMuted() as Image


    ''' <summary>
    ''' Reads always return True; the private setter detaches the popup from any parent control and
    ''' sets its ShowAsForm to False.
    ''' </summary>
    <Browsable(False)> _
    <DefaultValue(True)> _
    Public Property [ShowAsForm] As Boolean
    	Get
    		Return True
    	End Get
    	Private Set
    		If Me._volumeTip.Parent IsNot Nothing Then
    			Me._volumeTip.Parent.Controls.Remove(Me._volumeTip)
    		End If
    		Me._volumeTip.ShowAsForm = False
    	End Set
    End Property


End Class
End Namespace
