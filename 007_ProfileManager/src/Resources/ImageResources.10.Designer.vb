Namespace Resources

    Partial Friend Class ImageResources

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap01() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(25786), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap022() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(25834), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap033() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(25884), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap04() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(25912), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetTutorialNormal() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(25944), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetVideoBar() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(25978), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap072() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26000), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap083() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26028), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetVolumeControl() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26064), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetVolumeControlBar() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26096), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetVolumeControlBg() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26136), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap12() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26174), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap13() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26224), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap143() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26256), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap152() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26282), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap162() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26314), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap17() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26342), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap182() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26376), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap19() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26406), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap202() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26442), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap213() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26484), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetBitmap222() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26518), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  查找 System.Drawing.Bitmap 类型的本地化资源。
        '''</summary>
        Friend Shared Function GetZoomLargeNormal() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(26554), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function
    End Class
End Namespace
