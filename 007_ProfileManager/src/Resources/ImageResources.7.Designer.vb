Option Strict On
Option Explicit On

Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Partial Friend Class ImageResources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap013() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16318), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap02() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16362), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap03() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16402), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap043() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16460), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap052() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16518), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap06() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16568), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileHtcAria() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16594), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap082() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16630), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap09() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16670), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap102() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16712), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap11() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16772), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap123() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16812), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap132() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16850), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap142() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16884), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap153() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16918), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileHtcSensation() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16952), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileHtcSurround() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(16998), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileHtcVivid() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17042), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap192() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17080), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap203() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17124), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap212() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17176), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap22() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17220), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap232() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17260), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap24() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17318), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap25() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17376), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap26() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17426), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap272() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17456), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap28() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17492), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap292() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17520), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap302() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17544), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap312() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17570), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap32() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17602), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap33() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17652), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap342() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17694), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileM4vMobileQuality() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17732), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap362() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17788), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap372() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17844), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap38() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17892), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap39() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17918), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap40() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(17950), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap412() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18000), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap422() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18042), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileMkvHevc() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18080), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap44() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18116), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap452() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18176), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap46() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18228), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap472() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18276), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap48() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18342), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap492() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18408), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap502() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18466), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetProfileMkvSameAsSource() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18522), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap52() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18578), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap53() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18626), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared Function GetBitmap54() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(18662), _resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Function
    End Class
End Namespace
