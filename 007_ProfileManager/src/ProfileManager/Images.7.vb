' Exposes sixty read-write Image properties, grouped by container format and device family, and
' each one forwards its getter and setter straight to its own numbered ProfileImage member. The
' property name is what callers use, and the numbered member is where the image is actually held.
' Because these are Module members, they are shared across the whole program, so assigning one
' property changes the image that every later reader gets. No property validates, copies or
' converts anything, and whatever reference was stored, Nothing included, comes back unchanged.
' The numbered members run from 425 to 484 with none reused, and their numbers rise in
' alphabetical order of the property names, not in declaration order.
Namespace ProfileManager
Partial Public Module Images

#Region "Profiles"

    ''' <summary>
    ''' The first three properties are declared as tvs, others, nokia, which is the reverse of their
    ''' alphabetical order, yet their members 482, 450 and 441 still follow the alphabetical rule,
    ''' so a property's position in this file tells nothing about its number.
    ''' </summary>
    Public Property profile_tvs As Image
        Get
            Return ProfileImage482
        End Get
        Set(value As Image)
            ' The setter only swaps the stored reference: the Image held before is not disposed or
            ' otherwise touched here, and a Nothing value is accepted and returned as is by the
            ' next Get.
            ProfileImage482 = value
        End Set
    End Property

    Public Property profile_others As Image
        Get
            Return ProfileImage450
        End Get
        Set(value As Image)
            ProfileImage450 = value
        End Set
    End Property

    Public Property profile_nokia As Image
        Get
            Return ProfileImage441
        End Get
        Set(value As Image)
            ProfileImage441 = value
        End Set
    End Property

    ''' <summary>
    ''' Each format group is a bare property followed by suffixed variants, and the bare name sorts
    ''' first. So profile_mp4 takes 433, and its seven variants take 434 through 440 in the sort
    ''' order of their suffixes.
    ''' </summary>
    Public Property profile_mp4 As Image
        Get
            Return ProfileImage433
        End Get
        Set(value As Image)
            ProfileImage433 = value
        End Set
    End Property
    Public Property profile_mp4_4k As Image
        Get
            Return ProfileImage434
        End Get
        Set(value As Image)
            ProfileImage434 = value
        End Set
    End Property
    ''' <summary>
    ''' hd1080p gets 436 and hd720 gets 437 because the comparison is by character: "hd1" sorts
    ''' before "hd7", whatever resolution the names suggest.
    ''' </summary>
    Public Property profile_mp4_hd1080p As Image
        Get
            Return ProfileImage436
        End Get
        Set(value As Image)
            ProfileImage436 = value
        End Set
    End Property
    Public Property profile_mp4_hd720 As Image
        Get
            Return ProfileImage437
        End Get
        Set(value As Image)
            ProfileImage437 = value
        End Set
    End Property
    Public Property profile_mp4_mobile_quality As Image
        Get
            Return ProfileImage438
        End Get
        Set(value As Image)
            ProfileImage438 = value
        End Set
    End Property
    ''' <summary>
    ''' This property is declared after mobile_quality but is backed by 435, because dvd_quality
    ''' sorts between 4k (434) and hd1080p (436). A variant's number follows the sort order of its
    ''' suffix, not where the property sits in the list.
    ''' </summary>
    Public Property profile_mp4_dvd_quality As Image
        Get
            Return ProfileImage435
        End Get
        Set(value As Image)
            ProfileImage435 = value
        End Set
    End Property
    ''' <summary>
    ''' same_as_source is stored and returned like every other variant; nothing here treats it
    ''' specially or derives it from another image.
    ''' </summary>
    Public Property profile_mp4_same_as_source As Image
        Get
            Return ProfileImage439
        End Get
        Set(value As Image)
            ProfileImage439 = value
        End Set
    End Property
    Public Property profile_mp4_tv_quality As Image
        Get
            Return ProfileImage440
        End Get
        Set(value As Image)
            ProfileImage440 = value
        End Set
    End Property

    ''' <summary>
    ''' The mov group uses the same eight suffixes as mp4, and because "mov" sorts before "mp4" it
    ''' takes the block just below it, 425 to 432, with the same internal order: bare, 4k,
    ''' dvd_quality, hd1080p, hd720, mobile_quality, same_as_source, tv_quality.
    ''' </summary>
    Public Property profile_mov As Image
        Get
            Return ProfileImage425
        End Get
        Set(value As Image)
            ProfileImage425 = value
        End Set
    End Property
    Public Property profile_mov_4k As Image
        Get
            Return ProfileImage426
        End Get
        Set(value As Image)
            ProfileImage426 = value
        End Set
    End Property
    Public Property profile_mov_hd1080p As Image
        Get
            Return ProfileImage428
        End Get
        Set(value As Image)
            ProfileImage428 = value
        End Set
    End Property
    Public Property profile_mov_hd720 As Image
        Get
            Return ProfileImage429
        End Get
        Set(value As Image)
            ProfileImage429 = value
        End Set
    End Property
    Public Property profile_mov_mobile_quality As Image
        Get
            Return ProfileImage430
        End Get
        Set(value As Image)
            ProfileImage430 = value
        End Set
    End Property
    ''' <summary>
    ''' As in mp4, dvd_quality is declared late but numbered third in its block, 427, right after 4k
    ''' at 426.
    ''' </summary>
    Public Property profile_mov_dvd_quality As Image
        Get
            Return ProfileImage427
        End Get
        Set(value As Image)
            ProfileImage427 = value
        End Set
    End Property
    Public Property profile_mov_same_as_source As Image
        Get
            Return ProfileImage431
        End Get
        Set(value As Image)
            ProfileImage431 = value
        End Set
    End Property
    Public Property profile_mov_tv_quality As Image
        Get
            Return ProfileImage432
        End Get
        Set(value As Image)
            ProfileImage432 = value
        End Set
    End Property

    ''' <summary>
    ''' The ogv group again has the eight-suffix layout, 442 to 449, and it starts one past nokia's
    ''' 441 because "nokia" sorts between "mp4" and "ogv".
    ''' </summary>
    Public Property profile_ogv As Image
        Get
            Return ProfileImage442
        End Get
        Set(value As Image)
            ProfileImage442 = value
        End Set
    End Property
    Public Property profile_ogv_4k As Image
        Get
            Return ProfileImage443
        End Get
        Set(value As Image)
            ProfileImage443 = value
        End Set
    End Property
    Public Property profile_ogv_hd1080p As Image
        Get
            Return ProfileImage445
        End Get
        Set(value As Image)
            ProfileImage445 = value
        End Set
    End Property
    Public Property profile_ogv_hd720 As Image
        Get
            Return ProfileImage446
        End Get
        Set(value As Image)
            ProfileImage446 = value
        End Set
    End Property
    Public Property profile_ogv_mobile_quality As Image
        Get
            Return ProfileImage447
        End Get
        Set(value As Image)
            ProfileImage447 = value
        End Set
    End Property
    ''' <summary>
    ''' dvd_quality here is 444, the third slot of the ogv block, which matches its place in the mp4
    ''' and mov blocks.
    ''' </summary>
    Public Property profile_ogv_dvd_quality As Image
        Get
            Return ProfileImage444
        End Get
        Set(value As Image)
            ProfileImage444 = value
        End Set
    End Property
    Public Property profile_ogv_same_as_source As Image
        Get
            Return ProfileImage448
        End Get
        Set(value As Image)
            ProfileImage448 = value
        End Set
    End Property
    Public Property profile_ogv_tv_quality As Image
        Get
            Return ProfileImage449
        End Get
        Set(value As Image)
            ProfileImage449 = value
        End Set
    End Property

    ''' <summary>
    ''' vob sorts last among all the names, so its two members hold the highest numbers: 483 for the
    ''' bare image and 484 for dvd_quality.
    ''' </summary>
    Public Property profile_vob As Image
        Get
            Return ProfileImage483
        End Get
        Set(value As Image)
            ProfileImage483 = value
        End Set
    End Property
    Public Property profile_vob_dvd_quality As Image
        Get
            Return ProfileImage484
        End Get
        Set(value As Image)
            ProfileImage484 = value
        End Set
    End Property

    ''' <summary>
    ''' swf has seven members rather than eight because it has no 4k variant, so its block is 475 to
    ''' 481 and dvd_quality falls to 476, directly after the bare image.
    ''' </summary>
    Public Property profile_swf As Image
        Get
            Return ProfileImage475
        End Get
        Set(value As Image)
            ProfileImage475 = value
        End Set
    End Property
    Public Property profile_swf_hd1080p As Image
        Get
            Return ProfileImage477
        End Get
        Set(value As Image)
            ProfileImage477 = value
        End Set
    End Property
    Public Property profile_swf_hd720 As Image
        Get
            Return ProfileImage478
        End Get
        Set(value As Image)
            ProfileImage478 = value
        End Set
    End Property
    Public Property profile_swf_mobile_quality As Image
        Get
            Return ProfileImage479
        End Get
        Set(value As Image)
            ProfileImage479 = value
        End Set
    End Property
    Public Property profile_swf_dvd_quality As Image
        Get
            Return ProfileImage476
        End Get
        Set(value As Image)
            ProfileImage476 = value
        End Set
    End Property
    Public Property profile_swf_same_as_source As Image
        Get
            Return ProfileImage480
        End Get
        Set(value As Image)
            ProfileImage480 = value
        End Set
    End Property
    ''' <summary>
    ''' tv_quality, at 481, is the last swf slot. The next number, 482, belongs to profile_tvs,
    ''' since "swf" sorts before "tvs".
    ''' </summary>
    Public Property profile_swf_tv_quality As Image
        Get
            Return ProfileImage481
        End Get
        Set(value As Image)
            ProfileImage481 = value
        End Set
    End Property

    ''' <summary>
    ''' The sony group keeps only hd1080p, hd720 and same_as_source besides its bare image, giving
    ''' the block 471 to 474 in that order.
    ''' </summary>
    Public Property profile_sony As Image
        Get
            Return ProfileImage471
        End Get
        Set(value As Image)
            ProfileImage471 = value
        End Set
    End Property
    Public Property profile_sony_hd1080p As Image
        Get
            Return ProfileImage472
        End Get
        Set(value As Image)
            ProfileImage472 = value
        End Set
    End Property
    Public Property profile_sony_hd720 As Image
        Get
            Return ProfileImage473
        End Get
        Set(value As Image)
            ProfileImage473 = value
        End Set
    End Property
    Public Property profile_sony_same_as_source As Image
        Get
            Return ProfileImage474
        End Get
        Set(value As Image)
            ProfileImage474 = value
        End Set
    End Property

    ''' <summary>
    ''' The samsung group is the largest: a bare image at 451 plus nineteen device variants from 452
    ''' to 470. It is numbered right after profile_others (450), because "others" sorts before
    ''' "samsung".
    ''' </summary>
    Public Property profile_samsung As Image
        Get
            Return ProfileImage451
        End Get
        Set(value As Image)
            ProfileImage451 = value
        End Set
    End Property
    Public Property profile_samsung_captivate As Image
        Get
            Return ProfileImage452
        End Get
        Set(value As Image)
            ProfileImage452 = value
        End Set
    End Property
    Public Property profile_samsung_epic_4g As Image
        Get
            Return ProfileImage453
        End Get
        Set(value As Image)
            ProfileImage453 = value
        End Set
    End Property
    Public Property profile_samsung_fascinate As Image
        Get
            Return ProfileImage454
        End Get
        Set(value As Image)
            ProfileImage454 = value
        End Set
    End Property
    Public Property profile_samsung_focus_i917 As Image
        Get
            Return ProfileImage455
        End Get
        Set(value As Image)
            ProfileImage455 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_nexus As Image
        Get
            Return ProfileImage456
        End Get
        Set(value As Image)
            ProfileImage456 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_note As Image
        Get
            Return ProfileImage457
        End Get
        Set(value As Image)
            ProfileImage457 = value
        End Set
    End Property
    ''' <summary>
    ''' galaxy_s (458) precedes galaxy_s2 (459) because a shorter name that is a prefix of a longer
    ''' one sorts first. The numbered models s2 through s6 then run in digit order up to 463.
    ''' </summary>
    Public Property profile_samsung_galaxy_s As Image
        Get
            Return ProfileImage458
        End Get
        Set(value As Image)
            ProfileImage458 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_s2 As Image
        Get
            Return ProfileImage459
        End Get
        Set(value As Image)
            ProfileImage459 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_s3 As Image
        Get
            Return ProfileImage460
        End Get
        Set(value As Image)
            ProfileImage460 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_s4 As Image
        Get
            Return ProfileImage461
        End Get
        Set(value As Image)
            ProfileImage461 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_s5 As Image
        Get
            Return ProfileImage462
        End Get
        Set(value As Image)
            ProfileImage462 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_s6 As Image
        Get
            Return ProfileImage463
        End Get
        Set(value As Image)
            ProfileImage463 = value
        End Set
    End Property
    ''' <summary>
    ''' galaxy_spica comes after galaxy_s6 (463) with 464 because digits sort before letters at the
    ''' character after "galaxy_s".
    ''' </summary>
    Public Property profile_samsung_galaxy_spica As Image
        Get
            Return ProfileImage464
        End Get
        Set(value As Image)
            ProfileImage464 = value
        End Set
    End Property
    Public Property profile_samsung_galaxy_tab As Image
        Get
            Return ProfileImage465
        End Get
        Set(value As Image)
            ProfileImage465 = value
        End Set
    End Property
    ''' <summary>
    ''' i7500 takes 466, after every galaxy_ name, and before intercept at 467, because the digit
    ''' '7' sorts before the letter 'n'.
    ''' </summary>
    Public Property profile_samsung_i7500 As Image
        Get
            Return ProfileImage466
        End Get
        Set(value As Image)
            ProfileImage466 = value
        End Set
    End Property
    Public Property profile_samsung_intercept As Image
        Get
            Return ProfileImage467
        End Get
        Set(value As Image)
            ProfileImage467 = value
        End Set
    End Property
    Public Property profile_samsung_mesmerize As Image
        Get
            Return ProfileImage468
        End Get
        Set(value As Image)
            ProfileImage468 = value
        End Set
    End Property
    Public Property profile_samsung_moment As Image
        Get
            Return ProfileImage469
        End Get
        Set(value As Image)
            ProfileImage469 = value
        End Set
    End Property
    ''' <summary>
    ''' mythic, at 470, closes the samsung block, and the very next number, 471, opens the sony
    ''' block.
    ''' </summary>
    Public Property profile_samsung_mythic As Image
        Get
            Return ProfileImage470
        End Get
        Set(value As Image)
            ProfileImage470 = value
        End Set
    End Property

#End Region

End Module
End Namespace
