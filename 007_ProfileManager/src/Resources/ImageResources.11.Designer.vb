Option Strict On
Option Explicit On

Namespace Resources

    '''<summary>
    '''  The part of ImageResources for the keys 18688-21148, which no other piece covers; written
    '''  in the shape of its neighbours for the names Images.Refresh calls.
    '''</summary>
    Partial Friend Class ImageResources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap18688() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18688), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap18720() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18720), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap18770() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18770), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap18812() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18812), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap18850() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18850), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap18906() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18906), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileMovTvQuality() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18962), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19010() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19010), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19036() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19036), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19068() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19068), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19118() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19118), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19160() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19160), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19198() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19198), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19254() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19254), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19310() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19310), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19358() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19358), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19388() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19388), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileOgv4k() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19414), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19446() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19446), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileOgvHd1080p() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19496), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileOgvHd720() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19538), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19576() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19576), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19632() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19632), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19688() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19688), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileOthers() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19736), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19768() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19768), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19802() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19802), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19856() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19856), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19906() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19906), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap19960() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(19960), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20016() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20016), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20076() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20076), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20134() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20134), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20186() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20186), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20240() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20240), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20294() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20294), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20348() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20348), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20402() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20402), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20456() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20456), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20516() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20516), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20572() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20572), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20618() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20618), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20672() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20672), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20726() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20726), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileSamsungMythic() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20774), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20822() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20822), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20850() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20850), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20894() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20894), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20934() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20934), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap20992() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(20992), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap21018() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(21018), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap21068() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(21068), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap21110() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(21110), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function LoadBitmap21148() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(21148), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function
    End Class
End Namespace
