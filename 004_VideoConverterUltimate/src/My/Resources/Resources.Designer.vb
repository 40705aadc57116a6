Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("VideoConverterUltimate.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.String.
        '''</summary>
        Friend ReadOnly Property FontConfig() As String
            Get
                Return ResourceManager.GetString("FontConfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property audio_track() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("audio_track", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property checked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("checked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property crop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("crop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property effect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("effect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property folder_icon1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder_icon1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icons() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icons", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icons48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icons48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_full_error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_full_error", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_full_info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_full_info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_full_warn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_full_warn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_audio_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_audio_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_audio_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_audio_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_crop_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_crop_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_crop_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_crop_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_effect_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_effect_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_effect_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_effect_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_rotate_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_rotate_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_rotate_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_rotate_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_subtitle_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_subtitle_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_subtitle_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_subtitle_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_watermark_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_watermark_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pic_edit_watermark_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pic_edit_watermark_pressed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property player_volume_disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("player_volume_disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property player_volume_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("player_volume_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property player_volume_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("player_volume_press", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rotate_disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rotate_disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property subtitle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("subtitle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property unchecked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("unchecked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property water_mark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("water_mark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
    
    '''<summary>
    '''  Images of the trial reminder. Read from the same resources as Resources.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend NotInheritable Class PicResource
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property video_convert_Fail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("video_convert_Fail", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property video_convert_Succese() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("video_convert_Succese", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  The product icon. Read from the same resources as Resources.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend NotInheritable Class ProductIcon
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend Shared ReadOnly Property Icon() As System.Drawing.Icon
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Icon", Resources.Culture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Images of the profile box. Read from the same resources as Resources.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend NotInheritable Class ResProfile
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property audio_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("audio_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property device_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("device_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property fruit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("fruit", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property recent_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("recent_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property video_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("video_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Window icon of the progress dialog. Read from the same resources as Resources.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend NotInheritable Class ResourceImages
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon.
        '''</summary>
        Friend Shared ReadOnly Property Logo() As System.Drawing.Icon
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Logo", Resources.Culture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Images of the edit and trim dialogs. Read from the same resources as Resources.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend NotInheritable Class ResourcesDLL
        
        Private Sub New()
        End Sub
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Artboard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Artboard", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property audio_track() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("audio_track", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BtnAddClip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("BtnAddClip", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property crop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("crop", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property effect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("effect", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Parameter_reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Parameter_reset", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Parameter_reset_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Parameter_reset_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Parameter_reset_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Parameter_reset_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_audio_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_audio_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_audio_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_audio_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_crop_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_crop_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_crop_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_crop_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_effect_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_effect_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_effect_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_effect_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_ratio_hokwith_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_ratio_hokwith_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_ratio_hokwith_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_ratio_hokwith_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_ratio_hokwith_show() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_ratio_hokwith_show", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_rotate_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_rotate_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_rotate_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_rotate_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subtitle_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subtitle_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subtitle_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subtitle_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_down", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_down_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_down_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_down_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_down_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_middle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_middle", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_middle_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_middle_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_middle_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_middle_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_top() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_top", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_top_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_top_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_subttle_top_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_subttle_top_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_add_image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_add_image", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_add_image_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_add_image_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_add_image_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_add_image_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_add_text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_add_text", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_add_text_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_add_text_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_add_text_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_add_text_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_normal", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_rmv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_rmv", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_rmv_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_rmv_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property pic_edit_watermark_rmv_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("pic_edit_watermark_rmv_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property player_next_enable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_next_enable", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property player_next_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_next_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property player_next_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_next_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property player_Previous_enable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_Previous_enable", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property player_previous_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_previous_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property player_previous_pressed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_previous_pressed", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Player_volume_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Player_volume_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Player_volume_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("player_volume_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Player_volume_show() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Player_volume_show", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Preview01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Preview01", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Preview05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Preview05", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Preview13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Preview13", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Preview17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Preview17", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Reset00() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Reset00", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_disable", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_H180() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_H180", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_H180_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_H180_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_H180_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_H180_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_L90() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_L90", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_L90_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_L90_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_L90_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_L90_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_R90() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_R90", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_R90_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_R90_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_R90_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_R90_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_V180() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_V180", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_V180_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_V180_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Rotate_V180_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Rotate_V180_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property solid_line() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("solid_line", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property subtitle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("subtitle", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_charset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_charset", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_charset_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_charset_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_charset_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_charset_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_font() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_font", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_font_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_font_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_font_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_font_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_import", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_import_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_import_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_import_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_import_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_search", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_search_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_search_hover", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Subtitle_search_press() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("Subtitle_search_press", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property vertline() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("vertline", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property water_mark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Resources.ResourceManager.GetObject("water_mark", Resources.Culture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
