Option Strict On
Option Explicit On

Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Partial Friend Class ImageResources

        Private Shared _resourceManager As Global.System.Resources.ResourceManager

        Private Shared _resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(_resourceManager, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(ResourceKeys.ResourceKeys.GetString(1530), GetType(ImageResources).Assembly)
                    _resourceManager = temp
                End If
                Return _resourceManager
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return _resourceCulture
            End Get
            Set
                _resourceCulture = value
            End Set
        End Property

        Friend Shared Function GetBitmap012() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1582), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap023() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1602), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap032() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1624), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap042() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1648), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap05() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1672), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap062() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1700), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap07() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1720), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap08() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1742), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap092() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1766), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap10() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1792), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap112() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1816), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap122() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1842), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap133() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1870), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap14() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1904), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap15() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1940), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap16() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(1978), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap172() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2002), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap18() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2028), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap193() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2056), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap20() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2094), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap21() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2138), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap223() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2170), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap23() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2200), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap242() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2236), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap252() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2262), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap262() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2294), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap27() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2338), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap282() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2370), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap29() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2414), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap30() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2444), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap31() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2480), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap322() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2500), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap332() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2530), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap34() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2562), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap35() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2588), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap36() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2642), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap37() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2698), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap382() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2756), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap392() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2816), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap402() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2858), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap41() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2880), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap42() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2912), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap43() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2946), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap442() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2968), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap45() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(2994), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap462() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(3036), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap47() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(3086), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap482() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(3134), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap49() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(3176), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap50() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(3200), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function

        Friend Shared Function GetBitmap51() As System.Drawing.Bitmap
            Dim obj As Object = ResourceManager.GetObject(ResourceKeys.ResourceKeys.GetString(3226), _resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Function
    End Class
End Namespace
