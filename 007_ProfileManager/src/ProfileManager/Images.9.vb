' Exposes several shared image fields under readable property names, each getter and setter
' passing straight through to its backing field. The module's one-time constructor calls Refresh
' before any member is used, and if that throws MissingManifestResourceException, three profile
' images fall back to one blank bitmap.
Namespace ProfileManager
Partial Public Module Images
    ''' <summary>
    ''' Setting a property replaces the backing field itself, so code that reads ProfileImage606
    ''' directly also sees the new image.
    ''' </summary>
    Public Property volume_normal As Image
        Get
            Return ProfileImage606
        End Get
        Set(ByVal value As Image)
            ProfileImage606 = value
        End Set
    End Property
    Public Property wartermaker_control As Image
        Get
            Return ProfileImage607
        End Get
        Set(ByVal value As Image)
            ProfileImage607 = value
        End Set
    End Property
    Public Property zoom_large_down As Image
        Get
            Return ProfileImage608
        End Get
        Set(ByVal value As Image)
            ProfileImage608 = value
        End Set
    End Property
    Public Property zoom_large_hover As Image
        Get
            Return ProfileImage609
        End Get
        Set(ByVal value As Image)
            ProfileImage609 = value
        End Set
    End Property
    Public Property zoom_large_normal As Image
        Get
            Return ProfileImage610
        End Get
        Set(ByVal value As Image)
            ProfileImage610 = value
        End Set
    End Property
    Sub New()
        Try
            Refresh()
        Catch ex As System.Resources.MissingManifestResourceException
            ' No image set ships (its keys stay behind ResourceKeys), so the images the profile
            ' lists draw get one blank placeholder.
            profile_mp4 = New Bitmap(16, 16)
            ' Both of these share the same 16x16 bitmap object, so disposing any one of the three
            ' invalidates all of them.
            profile_mp4_same_as_source = profile_mp4
            profile_arrow_in = profile_mp4
        End Try
    End Sub
End Module
End Namespace
