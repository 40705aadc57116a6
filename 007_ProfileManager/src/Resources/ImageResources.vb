Namespace Resources
Partial Friend Class ImageResources

    ''' <summary>
    ''' Loads one bundled interface image by its key, using the culture in _resourceCulture. All the
    ''' loaders in this class share this shape and differ only in the index passed to
    ''' ResourceKeys.ResourceKeys.GetString.
    ''' </summary>
    Friend Shared Function GetListProgramBarBg() As System.Drawing.Bitmap
        ' The key string is looked up again on every call; nothing is cached in this class. The
        ' index must name the entry that holds this image's key, because a wrong index silently
        ' loads a different resource or none.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5482), _resourceCulture)
        ' CType of Nothing to a reference type gives Nothing, so a lookup that returns Nothing
        ' comes back as Nothing rather than throwing. Callers must allow for that. An object of
        ' any other type makes CType throw InvalidCastException.
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Same steps as LoadBitmap01, with a different key index. The indexes rise from method to
    ''' method, but the code does not depend on that order.
    ''' </summary>
    Friend Shared Function LoadBitmap02() As System.Drawing.Bitmap
        ' Only the number passed to ResourceKeys.ResourceKeys.GetString decides which image comes
        ' back; the method name takes no part in the lookup, so renaming LoadBitmap02 leaves its
        ' image unchanged, while changing 5524 changes it.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5524), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap03() As System.Drawing.Bitmap
        ' Every loader in this class passes a different index, rising from 5482 to 7518, so no two
        ' of them fetch through the same key entry. A new loader that reused an existing index
        ' would return that loader's image, with no error.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5554), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap04() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5580), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap05() As System.Drawing.Bitmap
        ' GetString runs first, as the argument to GetObject. If it throws for this index,
        ' GetObject is never reached and the exception goes straight to the caller. Nothing in
        ' this method catches anything.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5608), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap06() As System.Drawing.Bitmap
        ' _resourceCulture is read when the call runs, not captured earlier. So if the field
        ' changes between two calls to LoadBitmap06, the second call can return the image for a
        ' different culture.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5620), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap07() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5640), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap08() As System.Drawing.Bitmap
        ' Each call makes two lookups, one for the key string and one for the object. A caller
        ' that needs this image many times repeats both unless it keeps the returned bitmap
        ' itself.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5690), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap09() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5732), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap10() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5752), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap11() As System.Drawing.Bitmap
        ' The result goes straight back to the caller and this class keeps no reference to it. How
        ' long the bitmap lives, and when it is disposed, is up to the caller and to whatever
        ' GetObject does.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5774), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap12() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5798), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap13() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5828), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap14() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5860), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap15() As System.Drawing.Bitmap
        ' These loaders are Shared and take no arguments, so no instance of ImageResources is
        ' needed. Because they are Friend, any code in the same assembly can call them, but code
        ' outside it cannot.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5894), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap16() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5918), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap17() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5954), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap18() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(5992), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap19() As System.Drawing.Bitmap
        ' System.Drawing.Bitmap is NotInheritable, so CType succeeds only when GetObject returns
        ' exactly a Bitmap or Nothing. An Icon, or a Metafile stored under the same key, would
        ' make this line throw instead of being converted.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6032), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap20() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6074), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap21() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6132), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap22() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6192), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap23() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6254), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Worked trace: GetString(6294) gives a key string k, GetObject(k, _resourceCulture) gives
    ''' obj, and CType(obj, Bitmap) is returned. The descriptive name GetMenuConvertNormal plays no
    ''' part in any of these three steps.
    ''' </summary>
    Friend Shared Function GetMenuConvertNormal() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6294), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap25() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6336), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap26() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6390), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap27() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6446), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap28() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6504), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Code elsewhere that calls GetMenuEditPopDown depends on this exact name. Renaming it to fit
    ''' the numbered pattern would break those calls at compile time, even though the image it
    ''' returns depends only on 6526.
    ''' </summary>
    Friend Shared Function GetMenuEditPopDown() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6526), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap30() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6566), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap31() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6608), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap32() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6652), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap33() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6688), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap34() As System.Drawing.Bitmap
        ' The same object, index and culture in gives the same key and lookup each time. Any
        ' difference between two calls to LoadBitmap34 can come only from _resourceCulture or from
        ' what the two lookup members return.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6726), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap35() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6766), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap36() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6788), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap37() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6822), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap38() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6846), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap39() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6872), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function GetMenuPlayPopHover() As System.Drawing.Bitmap
        ' Nothing here takes a lock. GetMenuPlayPopHover only reads _resourceCulture and calls the
        ' two lookups, so whether concurrent calls are sound depends entirely on GetString and
        ' GetObject.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6912), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap41() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6954), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap42() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(6998), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap43() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7032), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap44() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7078), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap45() As System.Drawing.Bitmap
        ' The gaps between neighbouring indexes vary: 7078 to 7106 is 28, and 7106 to 7146 is 40.
        ' A new loader's index therefore cannot be worked out from its neighbours. It must be the
        ' entry that ResourceKeys actually holds for the new image's key.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7106), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap46() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7146), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap47() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7176), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap48() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7218), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap49() As System.Drawing.Bitmap
        ' A wrong index fails in one of two ways. If GetString throws, the error surfaces here. If
        ' it returns a valid key for another resource, LoadBitmap49 quietly returns that other
        ' resource, or throws at CType if the resource is not a Bitmap.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7278), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap50() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7340), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap51() As System.Drawing.Bitmap
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7404), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap52() As System.Drawing.Bitmap
        ' Counting the first loader, the three with descriptive names and the numbered ones, this
        ' class has 54 loaders. Every one of them runs exactly these two statements with only the
        ' index changed, so a change to the pattern has to be made in all of them.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7440), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap53() As System.Drawing.Bitmap
        ' Because the declared return type is Bitmap, callers can assign the result directly
        ' without a cast of their own. The check that the object really is a Bitmap happens here,
        ' at run time, not where the caller uses it.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7478), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Shared Function LoadBitmap54() As System.Drawing.Bitmap
        ' LoadBitmap54 uses 7518, the highest index in this class. A loader added after it keeps
        ' the rising order only if its index is greater than 7518, and no code here checks that.
        Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(7518), _resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function
End Class
End Namespace
