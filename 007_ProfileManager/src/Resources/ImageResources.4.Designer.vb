Option Strict On
Option Explicit On


Namespace Resources
    
    Partial Friend Class ImageResources
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9596() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9596), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9640() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9640), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9686() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9686), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9734() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9734), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9776() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9776), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9802() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9802), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9830() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9830), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9860() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9860), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9882() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9882), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9906() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9906), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9932() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9932), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap9968() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(9968), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10006() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10006), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetPlayerNoloopDown() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10046), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10086() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10086), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10128() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10128), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10172() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10172), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10196() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10196), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10228() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10228), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10274() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10274), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10322() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10322), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10372() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10372), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10418() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10418), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10466() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10466), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10516() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10516), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10564() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10564), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10614() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10614), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10666() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10666), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10720() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10720), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10776() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10776), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10834() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10834), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10888() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10888), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap10944() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(10944), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11002() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11002), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11050() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11050), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetPlayerZoomLargeNormal() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11100), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11152() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11152), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11198() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11198), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11246() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11246), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11296() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11296), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11318() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11318), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11352() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11352), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11378() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11378), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11394() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11394), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11422() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11422), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11444() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11444), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11466() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11466), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11492() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11492), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11526() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11526), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11548() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11548), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11600() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11600), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11624() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11624), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11648() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11648), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend Shared Function GetBitmap11676() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(11676), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
    End Class
End Namespace
