' Exposes a fixed set of profile-related pictures as named, shared, read-write properties, each a
' thin pass-through to a numbered ProfileImage slot from 305 to 364. Because Images is a Module,
' every property is shared across the whole application, so a value set through any name is what
' every later reader of that name gets. Images is declared Partial, so its members may be spread
' over more than one declaration and are combined into one module. No property validates, converts
' or caches. The getter and setter of a name always address the same single slot, and the names
' are listed alphabetically with slot numbers rising by one at each step.
Namespace ProfileManager
Partial Public Module Images

    ''' <summary>
    ''' Every property in this module has the same two-line shape: Get yields whatever its slot
    ''' currently holds, and Set stores the incoming value there with no checks in between. Reading
    ''' before anything was stored returns whatever the slot starts with. Nothing is neither
    ''' rejected nor replaced by a fallback.
    ''' </summary>
    Public Property profile_arrow_in As Image
        Get
            ' The value is returned as is, so the caller receives exactly what slot 305 yields:
            ' the value last stored there, or its starting value if nothing was stored.
            Return ProfileImage305
        End Get
        Set(value As Image)
            ' Assigning replaces the slot's value for all callers. The earlier Image is not
            ' disposed here, so whoever held it keeps responsibility for its lifetime.
            ProfileImage305 = value
        End Set
    End Property
    ''' <summary>
    ''' Slot numbers follow list order: profile_arrow_in uses 305 and this next name uses 306. The
    ''' slot for any name is 305 plus its position counted from zero, so profile_gif_large at
    ''' position 59 gets 364.
    ''' </summary>
    Public Property profile_arrow_normal As Image
        Get
            Return ProfileImage306
        End Get
        Set(value As Image)
            ProfileImage306 = value
        End Set
    End Property
    ''' <summary>
    ''' The asf group runs from slot 307 to 314. It is a base entry followed by 4k, dvd_quality,
    ''' hd1080p, hd720, mobile_quality, same_as_source and tv_quality variants, and the avi and flv
    ''' groups repeat this eight-entry pattern.
    ''' </summary>
    Public Property profile_asf As Image
        Get
            Return ProfileImage307
        End Get
        Set(value As Image)
            ProfileImage307 = value
        End Set
    End Property
    Public Property profile_asf_4k As Image
        Get
            Return ProfileImage308
        End Get
        Set(value As Image)
            ProfileImage308 = value
        End Set
    End Property
    Public Property profile_asf_dvd_quality As Image
        Get
            Return ProfileImage309
        End Get
        Set(value As Image)
            ProfileImage309 = value
        End Set
    End Property
    Public Property profile_asf_hd1080p As Image
        Get
            Return ProfileImage310
        End Get
        Set(value As Image)
            ProfileImage310 = value
        End Set
    End Property
    Public Property profile_asf_hd720 As Image
        Get
            Return ProfileImage311
        End Get
        Set(value As Image)
            ProfileImage311 = value
        End Set
    End Property
    Public Property profile_asf_mobile_quality As Image
        Get
            Return ProfileImage312
        End Get
        Set(value As Image)
            ProfileImage312 = value
        End Set
    End Property
    ''' <summary>
    ''' same_as_source is one variant among the others and points at its own slot, 313. It shares no
    ''' value with profile_asf, so setting one leaves the other unchanged.
    ''' </summary>
    Public Property profile_asf_same_as_source As Image
        Get
            Return ProfileImage313
        End Get
        Set(value As Image)
            ProfileImage313 = value
        End Set
    End Property
    Public Property profile_asf_tv_quality As Image
        Get
            Return ProfileImage314
        End Get
        Set(value As Image)
            ProfileImage314 = value
        End Set
    End Property
    ''' <summary>
    ''' The audio group spans slots 315 to 328: the base profile_audio followed by thirteen
    ''' format-named entries, each with its own slot.
    ''' </summary>
    Public Property profile_audio As Image
        Get
            Return ProfileImage315
        End Get
        Set(value As Image)
            ProfileImage315 = value
        End Set
    End Property
    ''' <summary>
    ''' profile_audio_aac at 316 is the first format entry. The base profile_audio at 315 holds a
    ''' picture separate from every format-named one, so replacing it does not change any of them.
    ''' </summary>
    Public Property profile_audio_aac As Image
        Get
            Return ProfileImage316
        End Get
        Set(value As Image)
            ProfileImage316 = value
        End Set
    End Property
    Public Property profile_audio_ac3 As Image
        Get
            Return ProfileImage317
        End Get
        Set(value As Image)
            ProfileImage317 = value
        End Set
    End Property
    Public Property profile_audio_aiff As Image
        Get
            Return ProfileImage318
        End Get
        Set(value As Image)
            ProfileImage318 = value
        End Set
    End Property
    Public Property profile_audio_dts As Image
        Get
            Return ProfileImage319
        End Get
        Set(value As Image)
            ProfileImage319 = value
        End Set
    End Property
    Public Property profile_audio_flac As Image
        Get
            Return ProfileImage320
        End Get
        Set(value As Image)
            ProfileImage320 = value
        End Set
    End Property
    Public Property profile_audio_m4a As Image
        Get
            Return ProfileImage321
        End Get
        Set(value As Image)
            ProfileImage321 = value
        End Set
    End Property
    Public Property profile_audio_m4r As Image
        Get
            Return ProfileImage322
        End Get
        Set(value As Image)
            ProfileImage322 = value
        End Set
    End Property
    Public Property profile_audio_mp2 As Image
        Get
            Return ProfileImage323
        End Get
        Set(value As Image)
            ProfileImage323 = value
        End Set
    End Property
    Public Property profile_audio_mp3 As Image
        Get
            Return ProfileImage324
        End Get
        Set(value As Image)
            ProfileImage324 = value
        End Set
    End Property
    Public Property profile_audio_ogg As Image
        Get
            Return ProfileImage325
        End Get
        Set(value As Image)
            ProfileImage325 = value
        End Set
    End Property
    Public Property profile_audio_real As Image
        Get
            Return ProfileImage326
        End Get
        Set(value As Image)
            ProfileImage326 = value
        End Set
    End Property
    Public Property profile_audio_wav As Image
        Get
            Return ProfileImage327
        End Get
        Set(value As Image)
            ProfileImage327 = value
        End Set
    End Property
    Public Property profile_audio_wma As Image
        Get
            Return ProfileImage328
        End Get
        Set(value As Image)
            ProfileImage328 = value
        End Set
    End Property
    ''' <summary>
    ''' The avi group, slots 329 to 336, mirrors the asf layout variant for variant, offset by 22
    ''' slots. For example, profile_avi_hd720 at 333 corresponds to profile_asf_hd720 at 311.
    ''' </summary>
    Public Property profile_avi As Image
        Get
            Return ProfileImage329
        End Get
        Set(value As Image)
            ProfileImage329 = value
        End Set
    End Property
    Public Property profile_avi_4k As Image
        Get
            Return ProfileImage330
        End Get
        Set(value As Image)
            ProfileImage330 = value
        End Set
    End Property
    Public Property profile_avi_dvd_quality As Image
        Get
            Return ProfileImage331
        End Get
        Set(value As Image)
            ProfileImage331 = value
        End Set
    End Property
    Public Property profile_avi_hd1080p As Image
        Get
            Return ProfileImage332
        End Get
        Set(value As Image)
            ProfileImage332 = value
        End Set
    End Property
    Public Property profile_avi_hd720 As Image
        Get
            Return ProfileImage333
        End Get
        Set(value As Image)
            ProfileImage333 = value
        End Set
    End Property
    Public Property profile_avi_mobile_quality As Image
        Get
            Return ProfileImage334
        End Get
        Set(value As Image)
            ProfileImage334 = value
        End Set
    End Property
    Public Property profile_avi_same_as_source As Image
        Get
            Return ProfileImage335
        End Get
        Set(value As Image)
            ProfileImage335 = value
        End Set
    End Property
    Public Property profile_avi_tv_quality As Image
        Get
            Return ProfileImage336
        End Get
        Set(value As Image)
            ProfileImage336 = value
        End Set
    End Property
    ''' <summary>
    ''' profile_blackberry stands alone at slot 337, between the avi and dv groups, and has no
    ''' quality variants.
    ''' </summary>
    Public Property profile_blackberry As Image
        Get
            Return ProfileImage337
        End Get
        Set(value As Image)
            ProfileImage337 = value
        End Set
    End Property
    ''' <summary>
    ''' The dv group, slots 338 to 344, has seven members rather than eight. It has no 4k variant,
    ''' so dvd_quality directly follows the base at 339 and the group ends at tv_quality at 344.
    ''' </summary>
    Public Property profile_dv As Image
        Get
            Return ProfileImage338
        End Get
        Set(value As Image)
            ProfileImage338 = value
        End Set
    End Property
    Public Property profile_dv_dvd_quality As Image
        Get
            Return ProfileImage339
        End Get
        Set(value As Image)
            ProfileImage339 = value
        End Set
    End Property
    Public Property profile_dv_hd1080p As Image
        Get
            Return ProfileImage340
        End Get
        Set(value As Image)
            ProfileImage340 = value
        End Set
    End Property
    Public Property profile_dv_hd720 As Image
        Get
            Return ProfileImage341
        End Get
        Set(value As Image)
            ProfileImage341 = value
        End Set
    End Property
    Public Property profile_dv_mobile_quality As Image
        Get
            Return ProfileImage342
        End Get
        Set(value As Image)
            ProfileImage342 = value
        End Set
    End Property
    Public Property profile_dv_same_as_source As Image
        Get
            Return ProfileImage343
        End Get
        Set(value As Image)
            ProfileImage343 = value
        End Set
    End Property
    Public Property profile_dv_tv_quality As Image
        Get
            Return ProfileImage344
        End Get
        Set(value As Image)
            ProfileImage344 = value
        End Set
    End Property
    ''' <summary>
    ''' profile_dvd and profile_dvd_icons, slots 345 and 346, are separate entries, not a base and a
    ''' variant sharing one value.
    ''' </summary>
    Public Property profile_dvd As Image
        Get
            Return ProfileImage345
        End Get
        Set(value As Image)
            ProfileImage345 = value
        End Set
    End Property
    Public Property profile_dvd_icons As Image
        Get
            Return ProfileImage346
        End Get
        Set(value As Image)
            ProfileImage346 = value
        End Set
    End Property
    ''' <summary>
    ''' The file_ entries come in normal and hover pairs, each state in its own slot. Replacing one
    ''' image of a pair does not change its partner, so both must be set if both should change.
    ''' </summary>
    Public Property profile_file_audio As Image
        Get
            Return ProfileImage347
        End Get
        Set(value As Image)
            ProfileImage347 = value
        End Set
    End Property
    Public Property profile_file_audio_hover As Image
        Get
            Return ProfileImage348
        End Get
        Set(value As Image)
            ProfileImage348 = value
        End Set
    End Property
    Public Property profile_file_device As Image
        Get
            Return ProfileImage349
        End Get
        Set(value As Image)
            ProfileImage349 = value
        End Set
    End Property
    Public Property profile_file_device_hover As Image
        Get
            Return ProfileImage350
        End Get
        Set(value As Image)
            ProfileImage350 = value
        End Set
    End Property
    ''' <summary>
    ''' profile_file_shadow, slot 351, is the only file_ entry without a hover counterpart. That is
    ''' why the pairs around it fall at audio 347/348, device 349/350 and video 352/353.
    ''' </summary>
    Public Property profile_file_shadow As Image
        Get
            Return ProfileImage351
        End Get
        Set(value As Image)
            ProfileImage351 = value
        End Set
    End Property
    Public Property profile_file_video As Image
        Get
            Return ProfileImage352
        End Get
        Set(value As Image)
            ProfileImage352 = value
        End Set
    End Property
    Public Property profile_file_video_hover As Image
        Get
            Return ProfileImage353
        End Get
        Set(value As Image)
            ProfileImage353 = value
        End Set
    End Property
    ''' <summary>
    ''' The flv group, slots 354 to 361, repeats the full eight-entry asf pattern including 4k,
    ''' offset by 47 from asf. For example, profile_flv_tv_quality at 361 matches
    ''' profile_asf_tv_quality at 314.
    ''' </summary>
    Public Property profile_flv As Image
        Get
            Return ProfileImage354
        End Get
        Set(value As Image)
            ProfileImage354 = value
        End Set
    End Property
    Public Property profile_flv_4k As Image
        Get
            Return ProfileImage355
        End Get
        Set(value As Image)
            ProfileImage355 = value
        End Set
    End Property
    Public Property profile_flv_dvd_quality As Image
        Get
            Return ProfileImage356
        End Get
        Set(value As Image)
            ProfileImage356 = value
        End Set
    End Property
    Public Property profile_flv_hd1080p As Image
        Get
            Return ProfileImage357
        End Get
        Set(value As Image)
            ProfileImage357 = value
        End Set
    End Property
    Public Property profile_flv_hd720 As Image
        Get
            Return ProfileImage358
        End Get
        Set(value As Image)
            ProfileImage358 = value
        End Set
    End Property
    Public Property profile_flv_mobile_quality As Image
        Get
            Return ProfileImage359
        End Get
        Set(value As Image)
            ProfileImage359 = value
        End Set
    End Property
    Public Property profile_flv_same_as_source As Image
        Get
            Return ProfileImage360
        End Get
        Set(value As Image)
            ProfileImage360 = value
        End Set
    End Property
    Public Property profile_flv_tv_quality As Image
        Get
            Return ProfileImage361
        End Get
        Set(value As Image)
            ProfileImage361 = value
        End Set
    End Property
    ''' <summary>
    ''' profile_game at slot 362 has no variants. The two entries after it form the gif pair.
    ''' </summary>
    Public Property profile_game As Image
        Get
            Return ProfileImage362
        End Get
        Set(value As Image)
            ProfileImage362 = value
        End Set
    End Property
    ''' <summary>
    ''' profile_gif uses slot 363 and profile_gif_large uses 364. The two sizes are stored
    ''' independently, so one can be set to Nothing while the other still returns a picture.
    ''' </summary>
    Public Property profile_gif As Image
        Get
            Return ProfileImage363
        End Get
        Set(value As Image)
            ProfileImage363 = value
        End Set
    End Property
    ''' <summary>
    ''' This closes the numbering at 364, so the 60 names here cover slots 305 through 364 with no
    ''' gaps or repeats. A new entry needs its own slot: reusing one of these numbers would make two
    ''' names read and write the same picture.
    ''' </summary>
    Public Property profile_gif_large As Image
        Get
            Return ProfileImage364
        End Get
        Set(value As Image)
            ProfileImage364 = value
        End Set
    End Property

End Module
End Namespace
