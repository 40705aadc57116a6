Option Strict On
Option Explicit On

Namespace Resources

    Partial Friend Class ImageResources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11716() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11716), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11742() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11742), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11780() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11780), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11814() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11814), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11860() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11860), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetProfileApple13gs() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11890), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11932() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11932), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource11972() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11972), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12012() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12012), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12046() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12046), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12088() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12088), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12136() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12136), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12176() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12176), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12220() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12220), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12268() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12268), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12318() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12318), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12370() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12370), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12412() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12412), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetProfileAppleIphone13gs() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12454), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12510() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12510), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12556() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12556), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12604() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12604), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12650() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12650), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12698() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12698), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12746() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12746), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12802() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12802), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12842() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12842), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12898() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12898), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource12948() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(12948), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13008() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13008), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13064() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13064), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13120() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13120), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13176() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13176), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13224() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13224), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13272() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13272), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13332() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13332), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13374() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13374), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetProfileAppleTv2() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13410), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13448() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13448), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13480() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13480), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13520() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13520), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13562() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13562), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13598() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13598), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13642() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13642), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13668() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13668), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13700() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13700), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13750() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13750), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13792() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13792), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13830() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13830), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetProfileAsfSameAsSource() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13886), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13942() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13942), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource13990() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(13990), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ImageResource14020() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(14020), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetProfileAudioAc3() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(14058), _resourceCulture)
                Return CType(objectValue, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
