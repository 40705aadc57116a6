Namespace ProfileManager
Partial Public Module Images

    Public Property recording_record_arrow_hover() As System.Drawing.Image
        Get
            Return ProfileImage546
        End Get
        Set
            ProfileImage546 = value
        End Set
    End Property

    Public Property recording_record_camera() As System.Drawing.Image
        Get
            Return ProfileImage547
        End Get
        Set
            ProfileImage547 = value
        End Set
    End Property

    Public Property recording_record_display() As System.Drawing.Image
        Get
            Return ProfileImage548
        End Get
        Set
            ProfileImage548 = value
        End Set
    End Property

    Public Property recording_record_mouse() As System.Drawing.Image
        Get
            Return ProfileImage549
        End Get
        Set
            ProfileImage549 = value
        End Set
    End Property

    Public Property recording_record_select() As System.Drawing.Image
        Get
            Return ProfileImage550
        End Get
        Set
            ProfileImage550 = value
        End Set
    End Property

    Public Property recording_record_sound() As System.Drawing.Image
        Get
            Return ProfileImage551
        End Get
        Set
            ProfileImage551 = value
        End Set
    End Property

    Public Property recording_record_stop() As System.Drawing.Image
        Get
            Return ProfileImage552
        End Get
        Set
            ProfileImage552 = value
        End Set
    End Property

    Public Property recording_sound() As System.Drawing.Image
        Get
            Return ProfileImage553
        End Get
        Set
            ProfileImage553 = value
        End Set
    End Property

    Public Property recording_sound_none() As System.Drawing.Image
        Get
            Return ProfileImage554
        End Get
        Set
            ProfileImage554 = value
        End Set
    End Property

    Public Property recording_sound_none_sample() As System.Drawing.Image
        Get
            Return ProfileImage555
        End Get
        Set
            ProfileImage555 = value
        End Set
    End Property

    Public Property recording_square() As System.Drawing.Image
        Get
            Return ProfileImage556
        End Get
        Set
            ProfileImage556 = value
        End Set
    End Property

    Public Property recording_square_hover() As System.Drawing.Image
        Get
            Return ProfileImage557
        End Get
        Set
            ProfileImage557 = value
        End Set
    End Property

    Public Property recording_start() As System.Drawing.Image
        Get
            Return ProfileImage558
        End Get
        Set
            ProfileImage558 = value
        End Set
    End Property

    Public Property recording_start_hover() As System.Drawing.Image
        Get
            Return ProfileImage559
        End Get
        Set
            ProfileImage559 = value
        End Set
    End Property

    Public Property recording_stop() As System.Drawing.Image
        Get
            Return ProfileImage560
        End Get
        Set
            ProfileImage560 = value
        End Set
    End Property

    Public Property recording_stop_hover() As System.Drawing.Image
        Get
            Return ProfileImage561
        End Get
        Set
            ProfileImage561 = value
        End Set
    End Property

    Public Property register_lock() As System.Drawing.Image
        Get
            Return ProfileImage562
        End Get
        Set
            ProfileImage562 = value
        End Set
    End Property

    Public Property register_ok() As System.Drawing.Image
        Get
            Return ProfileImage563
        End Get
        Set
            ProfileImage563 = value
        End Set
    End Property

    Public Property register_warning() As System.Drawing.Image
        Get
            Return ProfileImage564
        End Get
        Set
            ProfileImage564 = value
        End Set
    End Property

    Public Property remove_selected_down() As System.Drawing.Image
        Get
            Return ProfileImage565
        End Get
        Set
            ProfileImage565 = value
        End Set
    End Property

    Public Property remove_selected_hover() As System.Drawing.Image
        Get
            Return ProfileImage566
        End Get
        Set
            ProfileImage566 = value
        End Set
    End Property

    Public Property remove_selected_normal() As System.Drawing.Image
        Get
            Return ProfileImage567
        End Get
        Set
            ProfileImage567 = value
        End Set
    End Property

    Public Property restore_down() As System.Drawing.Image
        Get
            Return ProfileImage568
        End Get
        Set
            ProfileImage568 = value
        End Set
    End Property

    Public Property restore_hover() As System.Drawing.Image
        Get
            Return ProfileImage569
        End Get
        Set
            ProfileImage569 = value
        End Set
    End Property

    Public Property restore_normal() As System.Drawing.Image
        Get
            Return ProfileImage570
        End Get
        Set
            ProfileImage570 = value
        End Set
    End Property

    Public Property rotate_left() As System.Drawing.Image
        Get
            Return ProfileImage571
        End Get
        Set
            ProfileImage571 = value
        End Set
    End Property

    Public Property rotate_right() As System.Drawing.Image
        Get
            Return ProfileImage572
        End Get
        Set
            ProfileImage572 = value
        End Set
    End Property

    Public Property screenshot_down() As System.Drawing.Image
        Get
            Return ProfileImage573
        End Get
        Set
            ProfileImage573 = value
        End Set
    End Property

    Public Property screenshot_hover() As System.Drawing.Image
        Get
            Return ProfileImage574
        End Get
        Set
            ProfileImage574 = value
        End Set
    End Property

    Public Property screenshot_normal() As System.Drawing.Image
        Get
            Return ProfileImage575
        End Get
        Set
            ProfileImage575 = value
        End Set
    End Property

    Public Property stop_down() As System.Drawing.Image
        Get
            Return ProfileImage576
        End Get
        Set
            ProfileImage576 = value
        End Set
    End Property

    Public Property stop_hover() As System.Drawing.Image
        Get
            Return ProfileImage577
        End Get
        Set
            ProfileImage577 = value
        End Set
    End Property

    Public Property stop_large() As System.Drawing.Image
        Get
            Return ProfileImage578
        End Get
        Set
            ProfileImage578 = value
        End Set
    End Property

    Public Property stop_large_hover() As System.Drawing.Image
        Get
            Return ProfileImage579
        End Get
        Set
            ProfileImage579 = value
        End Set
    End Property

    Public Property stop_normal() As System.Drawing.Image
        Get
            Return ProfileImage580
        End Get
        Set
            ProfileImage580 = value
        End Set
    End Property

    Public Property subtitle_charset_down() As System.Drawing.Image
        Get
            Return ProfileImage581
        End Get
        Set
            ProfileImage581 = value
        End Set
    End Property

    Public Property subtitle_charset_hover() As System.Drawing.Image
        Get
            Return ProfileImage582
        End Get
        Set
            ProfileImage582 = value
        End Set
    End Property

    Public Property subtitle_charset_normal() As System.Drawing.Image
        Get
            Return ProfileImage583
        End Get
        Set
            ProfileImage583 = value
        End Set
    End Property

    Public Property top_menu_account_down() As System.Drawing.Image
        Get
            Return ProfileImage584
        End Get
        Set
            ProfileImage584 = value
        End Set
    End Property

    Public Property top_menu_account_hover() As System.Drawing.Image
        Get
            Return ProfileImage585
        End Get
        Set
            ProfileImage585 = value
        End Set
    End Property

    Public Property top_menu_account_normal() As System.Drawing.Image
        Get
            Return ProfileImage586
        End Get
        Set
            ProfileImage586 = value
        End Set
    End Property

    Public Property top_menu_message_down() As System.Drawing.Image
        Get
            Return ProfileImage587
        End Get
        Set
            ProfileImage587 = value
        End Set
    End Property

    Public Property top_menu_message_hover() As System.Drawing.Image
        Get
            Return ProfileImage588
        End Get
        Set
            ProfileImage588 = value
        End Set
    End Property

    Public Property top_menu_message_normal() As System.Drawing.Image
        Get
            Return ProfileImage589
        End Get
        Set
            ProfileImage589 = value
        End Set
    End Property

    Public Property top_tab_line() As System.Drawing.Image
        Get
            Return ProfileImage590
        End Get
        Set
            ProfileImage590 = value
        End Set
    End Property

    Public Property tutorial_hover() As System.Drawing.Image
        Get
            Return ProfileImage591
        End Get
        Set
            ProfileImage591 = value
        End Set
    End Property

    Public Property tutorial_normal() As System.Drawing.Image
        Get
            Return ProfileImage592
        End Get
        Set
            ProfileImage592 = value
        End Set
    End Property

    Public Property video_bar() As System.Drawing.Image
        Get
            Return ProfileImage593
        End Get
        Set
            ProfileImage593 = value
        End Set
    End Property

    Public Property video_bar_bg() As System.Drawing.Image
        Get
            Return ProfileImage594
        End Get
        Set
            ProfileImage594 = value
        End Set
    End Property

    Public Property video_convert_inverse() As System.Drawing.Icon
        Get
            Return ProfileIcon
        End Get
        Set
            ProfileIcon = value
        End Set
    End Property

    Public Property video_play_cover() As System.Drawing.Image
        Get
            Return ProfileImage595
        End Get
        Set
            ProfileImage595 = value
        End Set
    End Property

    Public Property volume_control() As System.Drawing.Image
        Get
            Return ProfileImage596
        End Get
        Set
            ProfileImage596 = value
        End Set
    End Property

    Public Property volume_control_bar() As System.Drawing.Image
        Get
            Return ProfileImage597
        End Get
        Set
            ProfileImage597 = value
        End Set
    End Property

    Public Property volume_control_bg() As System.Drawing.Image
        Get
            Return ProfileImage598
        End Get
        Set
            ProfileImage598 = value
        End Set
    End Property

    Public Property volume_control_frame_bg() As System.Drawing.Image
        Get
            Return ProfileImage599
        End Get
        Set
            ProfileImage599 = value
        End Set
    End Property

    Public Property volume_disable() As System.Drawing.Image
        Get
            Return ProfileImage600
        End Get
        Set
            ProfileImage600 = value
        End Set
    End Property

    Public Property volume_down() As System.Drawing.Image
        Get
            Return ProfileImage601
        End Get
        Set
            ProfileImage601 = value
        End Set
    End Property

    Public Property volume_hover() As System.Drawing.Image
        Get
            Return ProfileImage602
        End Get
        Set
            ProfileImage602 = value
        End Set
    End Property

    Public Property volume_no_down() As System.Drawing.Image
        Get
            Return ProfileImage603
        End Get
        Set
            ProfileImage603 = value
        End Set
    End Property

    Public Property volume_no_hover() As System.Drawing.Image
        Get
            Return ProfileImage604
        End Get
        Set
            ProfileImage604 = value
        End Set
    End Property

    Public Property volume_no_normal() As System.Drawing.Image
        Get
            Return ProfileImage605
        End Get
        Set
            ProfileImage605 = value
        End Set
    End Property
End Module
End Namespace
