' Holds a block of program-wide images, one read/write Image property per profile name, running
' from profile_gif_middle to profile_motorola. Each property passes values straight through. Its
' getter returns a module-level member named ProfileImage plus a number, and its setter stores the
' assigned value back into that same member, with no checking, caching or conversion of its own.
' The numbers run without gaps from 365 to 424, in the same alphabetical order as the property
' names, so each of the 60 properties has its own member and none shares one. Because a module's
' members are shared, a value set through a property is what every later read of it sees anywhere
' in the program, until it is set again.
Namespace ProfileManager
Partial Public Module Images

    ''' <summary>
    ''' First of the run, on ProfileImage365. Each later property uses the next number, so a
    ''' property's suffix is 365 plus its position counted from zero; profile_motorola, the 60th,
    ''' lands on 365 + 59 = 424.
    ''' </summary>
    Public Property profile_gif_middle As System.Drawing.Image
        Get
            ' Returns whatever was last stored, including Nothing if Nothing was assigned, since
            ' neither accessor tests the value.
            Return ProfileImage365
        End Get
        Set(value As System.Drawing.Image)
            ' Only assigns: the image held before is not disposed here, so whichever caller
            ' replaces it decides what becomes of the old one.
            ProfileImage365 = value
        End Set
    End Property

    ''' <summary>
    ''' The numbers follow name order: gif_middle, gif_same_as_source and gif_small take 365, 366
    ''' and 367 because "middle" sorts before "same", and "same" before "small" ('a' before 'm').
    ''' </summary>
    Public Property profile_gif_same_as_source As System.Drawing.Image
        Get
            ' Reads 366 only; no two properties in this module touch the same member, so setting
            ' this one never changes what another property returns.
            Return ProfileImage366
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage366 = value
        End Set
    End Property

    Public Property profile_gif_small As System.Drawing.Image
        Get
            Return ProfileImage367
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage367 = value
        End Set
    End Property

    ''' <summary>
    ''' Takes 368, right after gif_small, because every profile_gif_ name sorts before profile_h
    ''' ('g' before 'h').
    ''' </summary>
    Public Property profile_hd1080p As System.Drawing.Image
        Get
            Return ProfileImage368
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage368 = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the hevc names at 369. Its seven variants take 370 to 376 in letter order: 4k,
    ''' dvd_quality, hd1080p, hd720, mobile_quality, same_as_source, tv_quality, with the digit in
    ''' _4k sorting before any letter.
    ''' </summary>
    Public Property profile_hevc As System.Drawing.Image
        Get
            Return ProfileImage369
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage369 = value
        End Set
    End Property

    ''' <summary>
    ''' Takes 370, the first variant after the bare hevc name, since a shorter name that is a prefix
    ''' of another sorts first.
    ''' </summary>
    Public Property profile_hevc_4k As System.Drawing.Image
        Get
            Return ProfileImage370
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage370 = value
        End Set
    End Property

    Public Property profile_hevc_dvd_quality As System.Drawing.Image
        Get
            Return ProfileImage371
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage371 = value
        End Set
    End Property

    ''' <summary>
    ''' hd1080p comes before hd720 because the names are compared character by character and '1'
    ''' sorts before '7', not by the size of the number.
    ''' </summary>
    Public Property profile_hevc_hd1080p As System.Drawing.Image
        Get
            Return ProfileImage372
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage372 = value
        End Set
    End Property

    Public Property profile_hevc_hd720 As System.Drawing.Image
        Get
            Return ProfileImage373
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage373 = value
        End Set
    End Property

    Public Property profile_hevc_mobile_quality As System.Drawing.Image
        Get
            Return ProfileImage374
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage374 = value
        End Set
    End Property

    ''' <summary>
    ''' The same_as_source variant sits at 375, between mobile_quality and tv_quality, as 'm' &lt;
    ''' 's' &lt; 't'.
    ''' </summary>
    Public Property profile_hevc_same_as_source As System.Drawing.Image
        Get
            Return ProfileImage375
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage375 = value
        End Set
    End Property

    Public Property profile_hevc_tv_quality As System.Drawing.Image
        Get
            Return ProfileImage376
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage376 = value
        End Set
    End Property

    ''' <summary>
    ''' profile_htc starts the htc names at 377. They follow the hevc block because 'e' sorts before
    ''' 't' in the third letter, and its thirteen variants run from 378 to 390.
    ''' </summary>
    Public Property profile_htc As System.Drawing.Image
        Get
            Return ProfileImage377
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage377 = value
        End Set
    End Property

    Public Property profile_htc_aria As System.Drawing.Image
        Get
            Return ProfileImage378
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage378 = value
        End Set
    End Property

    Public Property profile_htc_desire As System.Drawing.Image
        Get
            Return ProfileImage379
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage379 = value
        End Set
    End Property

    Public Property profile_htc_diamond As System.Drawing.Image
        Get
            Return ProfileImage380
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage380 = value
        End Set
    End Property

    Public Property profile_htc_droid_incredible As System.Drawing.Image
        Get
            Return ProfileImage381
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage381 = value
        End Set
    End Property

    ''' <summary>
    ''' htc_evo_4g takes 382, after droid_incredible at 381, because only the first letter after
    ''' "htc_" decides the order here ('d' before 'e').
    ''' </summary>
    Public Property profile_htc_evo_4g As System.Drawing.Image
        Get
            Return ProfileImage382
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage382 = value
        End Set
    End Property

    Public Property profile_htc_flyer As System.Drawing.Image
        Get
            Return ProfileImage383
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage383 = value
        End Set
    End Property

    ''' <summary>
    ''' htc_hd2 and htc_hd7 take 384 and 385, ordered by their final digit, and htc_one follows at
    ''' 386.
    ''' </summary>
    Public Property profile_htc_hd2 As System.Drawing.Image
        Get
            Return ProfileImage384
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage384 = value
        End Set
    End Property

    Public Property profile_htc_hd7 As System.Drawing.Image
        Get
            Return ProfileImage385
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage385 = value
        End Set
    End Property

    Public Property profile_htc_one As System.Drawing.Image
        Get
            Return ProfileImage386
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage386 = value
        End Set
    End Property

    Public Property profile_htc_sensation As System.Drawing.Image
        Get
            Return ProfileImage387
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage387 = value
        End Set
    End Property

    Public Property profile_htc_surround As System.Drawing.Image
        Get
            Return ProfileImage388
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage388 = value
        End Set
    End Property

    Public Property profile_htc_vivid As System.Drawing.Image
        Get
            Return ProfileImage389
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage389 = value
        End Set
    End Property

    Public Property profile_htc_wildfire As System.Drawing.Image
        Get
            Return ProfileImage390
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage390 = value
        End Set
    End Property

    ''' <summary>
    ''' profile_html5 takes 391, after every htc name, because 'l' sorts after 'c' in the fourth
    ''' letter. Its variants 392 to 398 repeat the suffix order of the hevc block.
    ''' </summary>
    Public Property profile_html5 As System.Drawing.Image
        Get
            Return ProfileImage391
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage391 = value
        End Set
    End Property

    Public Property profile_html5_4k As System.Drawing.Image
        Get
            Return ProfileImage392
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage392 = value
        End Set
    End Property

    Public Property profile_html5_dvd_quality As System.Drawing.Image
        Get
            Return ProfileImage393
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage393 = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as hevc_hd1080p: html5_hd1080p is at 394 and html5_hd720 at 395.
    ''' </summary>
    Public Property profile_html5_hd1080p As System.Drawing.Image
        Get
            Return ProfileImage394
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage394 = value
        End Set
    End Property

    Public Property profile_html5_hd720 As System.Drawing.Image
        Get
            Return ProfileImage395
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage395 = value
        End Set
    End Property

    Public Property profile_html5_mobile_quality As System.Drawing.Image
        Get
            Return ProfileImage396
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage396 = value
        End Set
    End Property

    Public Property profile_html5_same_as_source As System.Drawing.Image
        Get
            Return ProfileImage397
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage397 = value
        End Set
    End Property

    Public Property profile_html5_tv_quality As System.Drawing.Image
        Get
            Return ProfileImage398
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage398 = value
        End Set
    End Property

    ''' <summary>
    ''' Falls between the html5 names and profile_lg purely by name order, which gives it 399.
    ''' </summary>
    Public Property profile_info As System.Drawing.Image
        Get
            Return ProfileImage399
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage399 = value
        End Set
    End Property

    ''' <summary>
    ''' Takes 400, as 'l' follows 'i' and comes before 'm'.
    ''' </summary>
    Public Property profile_lg As System.Drawing.Image
        Get
            Return ProfileImage400
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage400 = value
        End Set
    End Property

    ''' <summary>
    ''' profile_m4v opens its block at 401. Its variants take 402 to 408 in the same suffix order as
    ''' hevc and html5, with the digit '4' putting m4v ahead of mkv.
    ''' </summary>
    Public Property profile_m4v As System.Drawing.Image
        Get
            Return ProfileImage401
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage401 = value
        End Set
    End Property

    Public Property profile_m4v_4k As System.Drawing.Image
        Get
            Return ProfileImage402
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage402 = value
        End Set
    End Property

    Public Property profile_m4v_dvd_quality As System.Drawing.Image
        Get
            Return ProfileImage403
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage403 = value
        End Set
    End Property

    ''' <summary>
    ''' m4v_hd1080p at 404 and m4v_hd720 at 405 keep the character-by-character order again.
    ''' </summary>
    Public Property profile_m4v_hd1080p As System.Drawing.Image
        Get
            Return ProfileImage404
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage404 = value
        End Set
    End Property

    Public Property profile_m4v_hd720 As System.Drawing.Image
        Get
            Return ProfileImage405
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage405 = value
        End Set
    End Property

    Public Property profile_m4v_mobile_quality As System.Drawing.Image
        Get
            Return ProfileImage406
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage406 = value
        End Set
    End Property

    Public Property profile_m4v_same_as_source As System.Drawing.Image
        Get
            Return ProfileImage407
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage407 = value
        End Set
    End Property

    Public Property profile_m4v_tv_quality As System.Drawing.Image
        Get
            Return ProfileImage408
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage408 = value
        End Set
    End Property

    ''' <summary>
    ''' profile_mkv takes 409. Its plain variants take 410 to 413 and 421 to 423, with the break
    ''' filled by the mkv_hevc names below.
    ''' </summary>
    Public Property profile_mkv As System.Drawing.Image
        Get
            Return ProfileImage409
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage409 = value
        End Set
    End Property

    Public Property profile_mkv_4k As System.Drawing.Image
        Get
            Return ProfileImage410
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage410 = value
        End Set
    End Property

    Public Property profile_mkv_dvd_quality As System.Drawing.Image
        Get
            Return ProfileImage411
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage411 = value
        End Set
    End Property

    Public Property profile_mkv_hd1080p As System.Drawing.Image
        Get
            Return ProfileImage412
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage412 = value
        End Set
    End Property

    Public Property profile_mkv_hd720 As System.Drawing.Image
        Get
            Return ProfileImage413
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage413 = value
        End Set
    End Property

    ''' <summary>
    ''' mkv_hevc and its six variants take 414 to 420 and sit between mkv_hd720 and
    ''' mkv_mobile_quality, because "he" sorts after "hd" and "h" sorts before "m". Unlike the other
    ''' blocks, this group has no _4k variant, so it spans seven numbers rather than eight.
    ''' </summary>
    Public Property profile_mkv_hevc As System.Drawing.Image
        Get
            Return ProfileImage414
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage414 = value
        End Set
    End Property

    Public Property profile_mkv_hevc_dvd_quality As System.Drawing.Image
        Get
            Return ProfileImage415
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage415 = value
        End Set
    End Property

    Public Property profile_mkv_hevc_hd1080p As System.Drawing.Image
        Get
            Return ProfileImage416
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage416 = value
        End Set
    End Property

    Public Property profile_mkv_hevc_hd720 As System.Drawing.Image
        Get
            Return ProfileImage417
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage417 = value
        End Set
    End Property

    Public Property profile_mkv_hevc_mobile_quality As System.Drawing.Image
        Get
            Return ProfileImage418
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage418 = value
        End Set
    End Property

    ''' <summary>
    ''' Takes 419, following the same suffix order inside the nested hevc group: dvd_quality 415,
    ''' hd1080p 416, hd720 417, mobile_quality 418, same_as_source 419, tv_quality 420.
    ''' </summary>
    Public Property profile_mkv_hevc_same_as_source As System.Drawing.Image
        Get
            Return ProfileImage419
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage419 = value
        End Set
    End Property

    Public Property profile_mkv_hevc_tv_quality As System.Drawing.Image
        Get
            Return ProfileImage420
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage420 = value
        End Set
    End Property

    ''' <summary>
    ''' The plain mkv suffixes resume here at 421, right after mkv_hevc_tv_quality at 420.
    ''' </summary>
    Public Property profile_mkv_mobile_quality As System.Drawing.Image
        Get
            Return ProfileImage421
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage421 = value
        End Set
    End Property

    Public Property profile_mkv_same_as_source As System.Drawing.Image
        Get
            Return ProfileImage422
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage422 = value
        End Set
    End Property

    ''' <summary>
    ''' mkv_tv_quality, at 423, closes the mkv names.
    ''' </summary>
    Public Property profile_mkv_tv_quality As System.Drawing.Image
        Get
            Return ProfileImage423
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage423 = value
        End Set
    End Property

    ''' <summary>
    ''' Last property, on the highest number here, 424. It sorts after every mkv name because 'o'
    ''' follows 'k' in the second letter.
    ''' </summary>
    Public Property profile_motorola As System.Drawing.Image
        Get
            Return ProfileImage424
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage424 = value
        End Set
    End Property

End Module
End Namespace
