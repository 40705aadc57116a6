' Exposes a fixed set of named Image slots on the ProfileManager Images module as read/write
' properties, each a thin pass-through to its own ProfileImage backing field, numbered 485 through
' 545 in declaration order. Because this is a Partial Module, every property and field is shared,
' so there is one value per name for the whole process. Getters return whatever reference the
' field holds and setters overwrite it, with no validation, copying, disposal or change
' notification. No member here loads an image, so a getter yields whatever was last stored, which
' is Nothing if the field was never assigned.
Namespace ProfileManager
Partial Public Module Images

    ''' <summary>
    ''' Getter and setter both touch only ProfileImage485, so the property is an alias for that
    ''' field: assigning through it is the same as assigning the field directly, and the value read
    ''' back is the same object reference that was stored.
    ''' </summary>
    Public Property profile_vob_hd1080p As Image
        Get
            ' Returns the stored reference as it is; an unassigned field gives Nothing, so a
            ' caller that draws with the result has to handle that case itself.
            Return ProfileImage485
        End Get
        Set(value As Image)
            ' Overwrites the previous reference without disposing it, so any caller still holding
            ' the old Image keeps using that object.
            ProfileImage485 = value
        End Set
    End Property

    ''' <summary>
    ''' Same pass-through with the next field number, 486. Each property owns a separate field, so
    ''' changing this one leaves profile_vob_hd1080p untouched.
    ''' </summary>
    Public Property profile_vob_hd720 As Image
        Get
            Return ProfileImage486
        End Get
        Set(value As Image)
            ProfileImage486 = value
        End Set
    End Property

    Public Property profile_vob_mobile_quality As Image
        Get
            Return ProfileImage487
        End Get
        Set(value As Image)
            ProfileImage487 = value
        End Set
    End Property

    Public Property profile_vob_same_as_source As Image
        Get
            Return ProfileImage488
        End Get
        Set(value As Image)
            ProfileImage488 = value
        End Set
    End Property

    ''' <summary>
    ''' Last of the profile_vob_ names here. The field numbers continue without a gap into the
    ''' profile_wmv_ properties below, so a property's field can be found by counting declarations
    ''' from 485.
    ''' </summary>
    Public Property profile_vob_tv_quality As Image
        Get
            Return ProfileImage489
        End Get
        Set(value As Image)
            ProfileImage489 = value
        End Set
    End Property

    ''' <summary>
    ''' Plain profile_wmv maps to ProfileImage490. It is an independent slot and not a fallback for
    ''' the suffixed profile_wmv_ properties, because none of their getters read it.
    ''' </summary>
    Public Property profile_wmv As Image
        Get
            Return ProfileImage490
        End Get
        Set(value As Image)
            ProfileImage490 = value
        End Set
    End Property

    ''' <summary>
    ''' Worked example of the numbering: profile_wmv is the sixth property, index 5 counted from
    ''' 485, so it uses 490; profile_wmv_4k is the seventh and uses 491.
    ''' </summary>
    Public Property profile_wmv_4k As Image
        Get
            Return ProfileImage491
        End Get
        Set(value As Image)
            ProfileImage491 = value
        End Set
    End Property

    Public Property profile_wmv_dvd_quality As Image
        Get
            Return ProfileImage492
        End Get
        Set(value As Image)
            ProfileImage492 = value
        End Set
    End Property

    Public Property profile_wmv_hd1080p As Image
        Get
            Return ProfileImage493
        End Get
        Set(value As Image)
            ProfileImage493 = value
        End Set
    End Property

    Public Property profile_wmv_hd720 As Image
        Get
            Return ProfileImage494
        End Get
        Set(value As Image)
            ProfileImage494 = value
        End Set
    End Property

    Public Property profile_wmv_mobile_quality As Image
        Get
            Return ProfileImage495
        End Get
        Set(value As Image)
            ProfileImage495 = value
        End Set
    End Property

    Public Property profile_wmv_same_as_source As Image
        Get
            Return ProfileImage496
        End Get
        Set(value As Image)
            ProfileImage496 = value
        End Set
    End Property

    ''' <summary>
    ''' Ends the profile_wmv_ run at 497; the suffixes follow the same order as the profile_vob_
    ''' names above, but nothing in the code ties a wmv slot to its vob counterpart.
    ''' </summary>
    Public Property profile_wmv_tv_quality As Image
        Get
            Return ProfileImage497
        End Get
        Set(value As Image)
            ProfileImage497 = value
        End Set
    End Property

    ''' <summary>
    ''' profile_youtube starts at 498. It is the eighth property after the last profile_vob_ one,
    ''' consistent with the sequential mapping.
    ''' </summary>
    Public Property profile_youtube As Image
        Get
            Return ProfileImage498
        End Get
        Set(value As Image)
            ProfileImage498 = value
        End Set
    End Property

    Public Property profile_youtube_4k As Image
        Get
            Return ProfileImage499
        End Get
        Set(value As Image)
            ProfileImage499 = value
        End Set
    End Property

    Public Property profile_youtube_dvd_quality As Image
        Get
            Return ProfileImage500
        End Get
        Set(value As Image)
            ProfileImage500 = value
        End Set
    End Property

    Public Property profile_youtube_hd1080p As Image
        Get
            Return ProfileImage501
        End Get
        Set(value As Image)
            ProfileImage501 = value
        End Set
    End Property

    Public Property profile_youtube_hd720 As Image
        Get
            Return ProfileImage502
        End Get
        Set(value As Image)
            ProfileImage502 = value
        End Set
    End Property

    Public Property profile_youtube_mobile_quality As Image
        Get
            Return ProfileImage503
        End Get
        Set(value As Image)
            ProfileImage503 = value
        End Set
    End Property

    Public Property profile_youtube_same_as_source As Image
        Get
            Return ProfileImage504
        End Get
        Set(value As Image)
            ProfileImage504 = value
        End Set
    End Property

    ''' <summary>
    ''' Closes the profile_youtube_ run at 505, giving eight youtube slots, 498 to 505.
    ''' </summary>
    Public Property profile_youtube_tv_quality As Image
        Get
            Return ProfileImage505
        End Get
        Set(value As Image)
            ProfileImage505 = value
        End Set
    End Property

    ''' <summary>
    ''' raduis_check and raduis_check_selected use 506 and 507 as two unrelated fields. Setting one
    ''' does not update the other, so code that needs them to match must assign both.
    ''' </summary>
    Public Property raduis_check As Image
        Get
            Return ProfileImage506
        End Get
        Set(value As Image)
            ProfileImage506 = value
        End Set
    End Property

    Public Property raduis_check_selected As Image
        Get
            Return ProfileImage507
        End Get
        Set(value As Image)
            ProfileImage507 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_arrow and its _down, _hover and _up variants take four consecutive fields, 508 to
    ''' 511. Each variant is stored on its own, and none is derived from recording_arrow.
    ''' </summary>
    Public Property recording_arrow As Image
        Get
            Return ProfileImage508
        End Get
        Set(value As Image)
            ProfileImage508 = value
        End Set
    End Property

    Public Property recording_arrow_down As Image
        Get
            Return ProfileImage509
        End Get
        Set(value As Image)
            ProfileImage509 = value
        End Set
    End Property

    Public Property recording_arrow_hover As Image
        Get
            Return ProfileImage510
        End Get
        Set(value As Image)
            ProfileImage510 = value
        End Set
    End Property

    Public Property recording_arrow_up As Image
        Get
            Return ProfileImage511
        End Get
        Set(value As Image)
            ProfileImage511 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_audio_input and its _hover variant use 512 and 513. Replacing one leaves the
    ''' other's reference as it was.
    ''' </summary>
    Public Property recording_audio_input As Image
        Get
            Return ProfileImage512
        End Get
        Set(value As Image)
            ProfileImage512 = value
        End Set
    End Property

    Public Property recording_audio_input_hover As Image
        Get
            Return ProfileImage513
        End Get
        Set(value As Image)
            ProfileImage513 = value
        End Set
    End Property

    ''' <summary>
    ''' The _back pair at 514 and 515 follows the same two-field pattern as the other recording_
    ''' pairs with a _hover name.
    ''' </summary>
    Public Property recording_back As Image
        Get
            Return ProfileImage514
        End Get
        Set(value As Image)
            ProfileImage514 = value
        End Set
    End Property

    Public Property recording_back_hover As Image
        Get
            Return ProfileImage515
        End Get
        Set(value As Image)
            ProfileImage515 = value
        End Set
    End Property

    Public Property recording_brush As Image
        Get
            Return ProfileImage516
        End Get
        Set(value As Image)
            ProfileImage516 = value
        End Set
    End Property

    Public Property recording_brush_hover As Image
        Get
            Return ProfileImage517
        End Get
        Set(value As Image)
            ProfileImage517 = value
        End Set
    End Property

    ''' <summary>
    ''' The four recording_camera_ slots, 518 to 521, are separate fields, so code that switches
    ''' between them reads a different property each time rather than changing one shared value.
    ''' </summary>
    Public Property recording_camera_add As Image
        Get
            Return ProfileImage518
        End Get
        Set(value As Image)
            ProfileImage518 = value
        End Set
    End Property

    Public Property recording_camera_arrow As Image
        Get
            Return ProfileImage519
        End Get
        Set(value As Image)
            ProfileImage519 = value
        End Set
    End Property

    Public Property recording_camera_none As Image
        Get
            Return ProfileImage520
        End Get
        Set(value As Image)
            ProfileImage520 = value
        End Set
    End Property

    Public Property recording_camera_remove As Image
        Get
            Return ProfileImage521
        End Get
        Set(value As Image)
            ProfileImage521 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_connect_webcam, at 522, has no _hover counterpart in this run; it is a single
    ''' slot.
    ''' </summary>
    Public Property recording_connect_webcam As Image
        Get
            Return ProfileImage522
        End Get
        Set(value As Image)
            ProfileImage522 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_edit at 523 and recording_edit_hover at 524 are independent, like the other
    ''' recording_ tool pairs from _brush through _marker_pen.
    ''' </summary>
    Public Property recording_edit As Image
        Get
            Return ProfileImage523
        End Get
        Set(value As Image)
            ProfileImage523 = value
        End Set
    End Property

    Public Property recording_edit_hover As Image
        Get
            Return ProfileImage524
        End Get
        Set(value As Image)
            ProfileImage524 = value
        End Set
    End Property

    Public Property recording_ellipse As Image
        Get
            Return ProfileImage525
        End Get
        Set(value As Image)
            ProfileImage525 = value
        End Set
    End Property

    Public Property recording_ellipse_hover As Image
        Get
            Return ProfileImage526
        End Get
        Set(value As Image)
            ProfileImage526 = value
        End Set
    End Property

    Public Property recording_eraser As Image
        Get
            Return ProfileImage527
        End Get
        Set(value As Image)
            ProfileImage527 = value
        End Set
    End Property

    Public Property recording_eraser_hover As Image
        Get
            Return ProfileImage528
        End Get
        Set(value As Image)
            ProfileImage528 = value
        End Set
    End Property

    Public Property recording_font As Image
        Get
            Return ProfileImage529
        End Get
        Set(value As Image)
            ProfileImage529 = value
        End Set
    End Property

    Public Property recording_font_hover As Image
        Get
            Return ProfileImage530
        End Get
        Set(value As Image)
            ProfileImage530 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_icon sits at 531 between the _font and _line pairs and has no variant; the
    ''' numbering still advances by one, so the _line pair starts at 532.
    ''' </summary>
    Public Property recording_icon As Image
        Get
            Return ProfileImage531
        End Get
        Set(value As Image)
            ProfileImage531 = value
        End Set
    End Property

    Public Property recording_line As Image
        Get
            Return ProfileImage532
        End Get
        Set(value As Image)
            ProfileImage532 = value
        End Set
    End Property

    Public Property recording_line_hover As Image
        Get
            Return ProfileImage533
        End Get
        Set(value As Image)
            ProfileImage533 = value
        End Set
    End Property

    Public Property recording_marker_pen As Image
        Get
            Return ProfileImage534
        End Get
        Set(value As Image)
            ProfileImage534 = value
        End Set
    End Property

    Public Property recording_marker_pen_hover As Image
        Get
            Return ProfileImage535
        End Get
        Set(value As Image)
            ProfileImage535 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_options has three slots, plain, _down and _hover, at 536 to 538. All three must be
    ''' set separately for each of them to give a non-Nothing image.
    ''' </summary>
    Public Property recording_options As Image
        Get
            Return ProfileImage536
        End Get
        Set(value As Image)
            ProfileImage536 = value
        End Set
    End Property

    Public Property recording_options_down As Image
        Get
            Return ProfileImage537
        End Get
        Set(value As Image)
            ProfileImage537 = value
        End Set
    End Property

    Public Property recording_options_hover As Image
        Get
            Return ProfileImage538
        End Get
        Set(value As Image)
            ProfileImage538 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_pause and recording_pause_hover use 539 and 540.
    ''' </summary>
    Public Property recording_pause As Image
        Get
            Return ProfileImage539
        End Get
        Set(value As Image)
            ProfileImage539 = value
        End Set
    End Property

    Public Property recording_pause_hover As Image
        Get
            Return ProfileImage540
        End Get
        Set(value As Image)
            ProfileImage540 = value
        End Set
    End Property

    ''' <summary>
    ''' The three recording_pen_ sizes, at 541, 542 and 543, are distinct fields, so assigning one
    ''' size never changes what the others return.
    ''' </summary>
    Public Property recording_pen_large As Image
        Get
            Return ProfileImage541
        End Get
        Set(value As Image)
            ProfileImage541 = value
        End Set
    End Property

    Public Property recording_pen_middle As Image
        Get
            Return ProfileImage542
        End Get
        Set(value As Image)
            ProfileImage542 = value
        End Set
    End Property

    Public Property recording_pen_small As Image
        Get
            Return ProfileImage543
        End Get
        Set(value As Image)
            ProfileImage543 = value
        End Set
    End Property

    ''' <summary>
    ''' recording_record at 544 and recording_record_arrow at 545 are separate slots despite the
    ''' shared prefix.
    ''' </summary>
    Public Property recording_record As Image
        Get
            Return ProfileImage544
        End Get
        Set(value As Image)
            ProfileImage544 = value
        End Set
    End Property

    ''' <summary>
    ''' Last slot in this run, ProfileImage545. A property added after it needs a field that no
    ''' other property in the module uses, because two properties sharing one field would silently
    ''' overwrite each other's image.
    ''' </summary>
    Public Property recording_record_arrow As Image
        Get
            Return ProfileImage545
        End Get
        Set(value As Image)
            ProfileImage545 = value
        End Set
    End Property

End Module
End Namespace
