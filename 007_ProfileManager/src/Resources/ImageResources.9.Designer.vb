Namespace Resources
    Partial Friend Class ImageResources

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23580() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23580)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23624() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23624)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23680() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23680)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23718() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23718)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23766() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23766)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23816() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23816)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23850() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23850)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23896() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23896)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23938() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23938)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource23982() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(23982)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24024() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24024)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24060() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24060)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24108() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24108)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24168() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24168)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24218() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24218)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24270() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24270)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24318() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24318)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24368() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24368)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24416() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24416)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24462() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24462)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24496() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24496)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24540() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24540)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24598() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24598)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24634() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24634)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24682() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24682)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24716() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24716)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24762() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24762)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24794() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24794)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24838() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24838)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetRegisterOk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24868)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24894() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24894)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24930() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24930)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource24974() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(24974)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25020)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25068() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25068)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25096() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25096)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25126() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25126)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25158() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25158)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25184() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25184)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25212() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25212)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25246() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25246)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25282() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25282)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25320() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25320)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25342() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25342)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25366() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25366)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25390() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25390)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25426() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25426)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25452() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25452)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25498() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25498)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetSubtitleCharsetNormal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25546)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25596() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25596)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GetTopMenuAccountHover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25642)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25690() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25690)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Finds a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BitmapResource25740() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject((ResourceKeys.ResourceKeys.Du2D6HrmKt(25740)), _resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
