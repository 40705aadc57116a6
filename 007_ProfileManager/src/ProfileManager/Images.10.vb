' Refreshes the shared fields of the Images module by assigning each one the value of its own
' member of Resources.ImageResources, all inside the single method Refresh. The method first sets
' video_convert_inverse to Nothing and then writes the remaining fields one after another, each
' from one member access. No assignment reads another field, so the lines can run in any order and
' give the same values, provided the members themselves have no side effects on one another. Code
' anywhere that reads these module fields sees whatever the latest Refresh, or any later write,
' stored there.
Namespace ProfileManager
Partial Public Module Images

    ''' <summary>
    ''' NoInlining tells the JIT compiler never to inline Refresh into a caller, so it always runs
    ''' as a method call of its own and shows up as its own frame in stack traces. Removing the
    ''' attribute would change only that, not which value any field receives.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub Refresh()
        ' This is the only field the method sets to Nothing instead of reading it from
        ' ImageResources. After every Refresh it stays Nothing until some other code assigns it,
        ' so anything that reads it must allow for Nothing.
        video_convert_inverse = Nothing
        ' The assignments do not form a transaction: if a member access here or below throws,
        ' Refresh stops at that statement. For example, a failure while reading the value for
        ' pop_ok would leave video_convert_inverse through pop_error already replaced, while
        ' pop_ok and every field after it keep the values they had before the call.
        other_popup_loading = Resources.ImageResources.GetBitmap9734
        other_list_play_normal = Resources.ImageResources.GetBitmap9686
        other_list_play_hover = Resources.ImageResources.GetBitmap9640
        other_list_play_down = Resources.ImageResources.GetBitmap9596
        ' pop_warning_old and pop_warning are read from two different members, so the two fields
        ' can hold different values; neither is derived from the other.
        pop_warning_old = Resources.ImageResources.GetBitmap11492
        pop_warning = Resources.ImageResources.GetBitmap11466
        pop_error = Resources.ImageResources.GetBitmap11296
        pop_ok = Resources.ImageResources.GetBitmap11378
        pop_question = Resources.ImageResources.GetBitmap11394
        pop_information = Resources.ImageResources.GetBitmap11318
        ' The player_zoom_large_* and player_zoom_mini_* sets each have three states. They are
        ' independent of the zoom_large_* fields assigned further down, which read from their own
        ' members.
        player_zoom_large_down = Resources.ImageResources.GetBitmap11002
        player_zoom_large_hover = Resources.ImageResources.GetBitmap11050
        ' The members mix several naming styles (GetBitmap, LoadBitmap, LoadImage, ImageResource,
        ' BitmapResource, ResourceBitmap and descriptive Get names). Only the left-hand side
        ' decides which field receives a value, so changing the source of one field means changing
        ' only its own right-hand member.
        player_zoom_large_normal = Resources.ImageResources.GetPlayerZoomLargeNormal
        player_zoom_mini_down = Resources.ImageResources.GetBitmap11152
        player_zoom_mini_hover = Resources.ImageResources.GetBitmap11198
        player_zoom_mini_normal = Resources.ImageResources.GetBitmap11246
        ' From here most control names get three fields ending in _down, _hover and _normal, each
        ' filled from its own member. Changing the source of one state leaves the other two as
        ' they were.
        add_down = Resources.ImageResources.GetBitmap012
        add_hover = Resources.ImageResources.GetBitmap023
        add_normal = Resources.ImageResources.GetBitmap032
        arrow_down = Resources.ImageResources.GetBitmap042
        arrow_single = Resources.ImageResources.GetBitmap05
        arrow_up = Resources.ImageResources.GetBitmap062
        cart_down = Resources.ImageResources.GetBitmap07
        cart_hover = Resources.ImageResources.GetBitmap08
        cart_normal = Resources.ImageResources.GetBitmap092
        check_down = Resources.ImageResources.GetBitmap10
        check_hover = Resources.ImageResources.GetBitmap112
        check_normal = Resources.ImageResources.GetBitmap122
        clear_list_down = Resources.ImageResources.GetBitmap133
        clear_list_hover = Resources.ImageResources.GetBitmap14
        clear_list_normal = Resources.ImageResources.GetBitmap15
        close_down = Resources.ImageResources.GetBitmap16
        close_hover = Resources.ImageResources.GetBitmap172
        close_normal = Resources.ImageResources.GetBitmap18
        ' control_video_bar is a single field; this method assigns no hover or down variant for
        ' it.
        control_video_bar = Resources.ImageResources.GetBitmap193
        edit_down = Resources.ImageResources.GetBitmap43
        edit_hover = Resources.ImageResources.GetBitmap49
        edit_normal = Resources.ImageResources.GetBitmap50
        ' icon_convert and icon_convert_large are separate fields, each read from its own member.
        ' Nothing in this method derives one from the other.
        icon_convert = Resources.ImageResources.LoadImage40
        icon_convert_large = Resources.ImageResources.LoadImage41
        max_down = Resources.ImageResources.LoadBitmap09
        max_hover = Resources.ImageResources.LoadBitmap10
        max_normal = Resources.ImageResources.LoadBitmap11
        menu_down = Resources.ImageResources.LoadBitmap28
        menu_hover = Resources.ImageResources.LoadBitmap37
        menu_normal = Resources.ImageResources.LoadBitmap38
        min_down = Resources.ImageResources.LoadBitmap54
        ' min_down is read through a LoadBitmap member, while min_hover and min_normal use
        ' GetBitmap members. The three states of one control therefore need not come from members
        ' of the same naming family.
        min_hover = Resources.ImageResources.GetBitmap7538
        min_normal = Resources.ImageResources.GetBitmap7560
        open_imge_down = Resources.ImageResources.GetBitmap9494
        open_imge_hover = Resources.ImageResources.GetBitmap9526
        open_imge_normal = Resources.ImageResources.GetBitmap9560
        output_down = Resources.ImageResources.GetBitmap9776
        output_hover = Resources.ImageResources.GetBitmap9802
        output_normal = Resources.ImageResources.GetBitmap9830
        play_down = Resources.ImageResources.GetBitmap9860
        play_hover = Resources.ImageResources.GetBitmap9882
        ' The trailing parentheses make no difference in Visual Basic: a parameterless member is
        ' evaluated the same way whether or not the empty argument list is written. The same holds
        ' for produce_bg and the other parenthesised lines below.
        play_normal = Resources.ImageResources.GetBitmap9906()
        music_pic = Resources.ImageResources.GetBitmap7638
        produce_bg = Resources.ImageResources.GetBitmap11600()
        produce_fg = Resources.ImageResources.GetBitmap11624
        ' The lowercase profile_arrow_* fields are separate from the Profile_* fields assigned
        ' further down. Visual Basic identifiers are case-insensitive, so the two families stay
        ' distinct only because of the words that follow the prefix, not because of the capital
        ' letter.
        profile_arrow_down = Resources.ImageResources.ImageResource13480
        profile_arrow_hover = Resources.ImageResources.ImageResource13520
        profile_arrow_normal = Resources.ImageResources.ImageResource13598

        ' remove_selected, restore and screenshot each follow the three-state pattern, and all of
        ' their values are read from BitmapResource members.
        remove_selected_down = Resources.ImageResources.BitmapResource24930
        remove_selected_hover = Resources.ImageResources.BitmapResource24974
        remove_selected_normal = Resources.ImageResources.BitmapResource25020
        restore_down = Resources.ImageResources.BitmapResource25068
        restore_hover = Resources.ImageResources.BitmapResource25096
        restore_normal = Resources.ImageResources.BitmapResource25126
        screenshot_down = Resources.ImageResources.BitmapResource25212
        screenshot_hover = Resources.ImageResources.BitmapResource25246
        screenshot_normal = Resources.ImageResources.BitmapResource25282
        stop_down = Resources.ImageResources.BitmapResource25320
        stop_hover = Resources.ImageResources.BitmapResource25342
        ' stop_large gets only a base field and a hover field here; this method has no
        ' stop_large_down assignment.
        stop_normal = Resources.ImageResources.BitmapResource25426
        stop_large = Resources.ImageResources.BitmapResource25366
        stop_large_hover = Resources.ImageResources.BitmapResource25390
        ' top_tab_line, the two video_bar fields and video_play_cover are single fields, with no
        ' hover or down counterparts in this method.
        top_tab_line = Resources.ImageResources.GetBitmap033
        video_bar = Resources.ImageResources.GetVideoBar
        video_bar_bg = Resources.ImageResources.GetBitmap072
        video_play_cover = Resources.ImageResources.GetBitmap083
        ' Each of the four volume_control* fields is read from its own member, and none is built
        ' from another. Replacing the source of the bar, for example, leaves the background and
        ' frame fields unchanged.
        volume_control = Resources.ImageResources.GetVolumeControl
        volume_control_bar = Resources.ImageResources.GetVolumeControlBar
        volume_control_bg = Resources.ImageResources.GetVolumeControlBg
        volume_control_frame_bg = Resources.ImageResources.GetBitmap12
        ' The volume_* and volume_no_* sets each have all three states, while volume_disable is a
        ' single field; all three groups are filled independently.
        volume_down = Resources.ImageResources.GetBitmap143
        volume_hover = Resources.ImageResources.GetBitmap162
        volume_normal = Resources.ImageResources.GetBitmap182
        volume_no_down = Resources.ImageResources.GetBitmap152
        volume_no_hover = Resources.ImageResources.GetBitmap17
        volume_no_normal = Resources.ImageResources.GetBitmap19
        volume_disable = Resources.ImageResources.GetBitmap13
        ' zoom_large_* is a different set from the player_zoom_large_* fields assigned earlier,
        ' and the two normal states read from differently named Get members.
        zoom_large_down = Resources.ImageResources.GetBitmap213
        zoom_large_hover = Resources.ImageResources.GetBitmap222
        zoom_large_normal = Resources.ImageResources.GetZoomLargeNormal
        ' max_view_* is separate from the max_* set near the top of the method; each state reads
        ' its own LoadBitmap member.
        max_view_down = Resources.ImageResources.LoadBitmap12
        max_view_hover = Resources.ImageResources.LoadBitmap13
        max_view_normal = Resources.ImageResources.LoadBitmap14


        ' The list_* fields include the three-state list_close set and single fields for names
        ' such as list_converting, list_waiting, list_finish and list_fail. Each field gets
        ' exactly one member access.
        list_close_down = Resources.ImageResources.LoadImage44
        list_close_hover = Resources.ImageResources.LoadImage45
        list_close_normal = Resources.ImageResources.LoadImage46
        list_edit = Resources.ImageResources.LoadImage48
        list_edit_name = Resources.ImageResources.LoadImage49
        list_input_arrow = Resources.ImageResources.LoadImage52
        ' Lines in this block behave the same whether or not the member is written with an empty
        ' argument list.
        list_program_bar = Resources.ImageResources.LoadImage54()
        list_program_bar_bg = Resources.ImageResources.GetListProgramBarBg()
        list_subtitle = Resources.ImageResources.LoadBitmap02()
        list_volume = Resources.ImageResources.LoadBitmap03()
        list_converting = Resources.ImageResources.LoadImage47
        list_waiting = Resources.ImageResources.LoadBitmap04
        list_finish = Resources.ImageResources.LoadImage51
        list_fail = Resources.ImageResources.LoadImage50
        list_merge_lock = Resources.ImageResources.LoadImage53()

        ' edit_add is assigned here, apart from edit_add_down and edit_add_hover further down.
        ' Because every assignment is independent, this split has no effect on the result.
        edit_add = Resources.ImageResources.GetBitmap31()

        ' The edit_play_* fields come in sets with optional _down, _hover and _disable states, and
        ' not every set has every state. For example, edit_play_next_file has a _disable field but
        ' edit_play_next_video does not.
        edit_play_bar_bg = Resources.ImageResources.GetBitmap51
        edit_play_control = Resources.ImageResources.LoadImage01
        edit_play_next_file = Resources.ImageResources.LoadImage02
        edit_play_next_file_disable = Resources.ImageResources.LoadImage03
        edit_play_next_file_down = Resources.ImageResources.LoadImage04
        edit_play_next_file_hover = Resources.ImageResources.LoadImage05
        edit_play_next_video = Resources.ImageResources.LoadImage06
        edit_play_next_video_down = Resources.ImageResources.LoadImage07
        edit_play_next_video_hover = Resources.ImageResources.LoadImage08
        edit_play_pre_file = Resources.ImageResources.GetEditPlayPreFile
        edit_play_pre_file_disable = Resources.ImageResources.LoadImage10
        edit_play_pre_file_down = Resources.ImageResources.LoadImage11
        edit_play_pre_file_hover = Resources.ImageResources.LoadImage12
        edit_play_pre_video = Resources.ImageResources.GetEditPlayPreVideo
        edit_play_pre_video_down = Resources.ImageResources.LoadImage14
        edit_play_pre_video_hover = Resources.ImageResources.LoadImage15
        edit_play_select = Resources.ImageResources.LoadImage16
        edit_play_select_hover = Resources.ImageResources.LoadImage18
        edit_play_select_disable = Resources.ImageResources.LoadImage17
        edit_play_select_left = Resources.ImageResources.LoadImage19
        edit_play_select_right = Resources.ImageResources.LoadImage20
        ' edit_play_stop has down and hover fields here but no separate base field in this method.
        edit_play_stop_down = Resources.ImageResources.LoadImage21
        edit_play_stop_hover = Resources.ImageResources.LoadImage22
        edit_reset = Resources.ImageResources.LoadImage23
        edit_reset_hover = Resources.ImageResources.LoadImage24
        edit_stop_select = Resources.ImageResources.LoadImage25
        edit_add_down = Resources.ImageResources.GetBitmap322
        edit_add_hover = Resources.ImageResources.GetBitmap332
        edit_crop = Resources.ImageResources.GetBitmap402
        edit_crop_down = Resources.ImageResources.GetBitmap41
        edit_crop_hover = Resources.ImageResources.GetBitmap42
        ' mirror_down, mirror_right, rotate_left and rotate_right are single fields, each read
        ' from its own member.
        mirror_down = Resources.ImageResources.GetBitmap7584
        mirror_right = Resources.ImageResources.GetMirrorRight
        rotate_left = Resources.ImageResources.BitmapResource25158
        rotate_right = Resources.ImageResources.BitmapResource25184

        ' edit_effect_control and its bar and bg fields follow the same trio pattern as the
        ' volume_control fields; each is read separately.
        edit_effect_control = Resources.ImageResources.GetBitmap45
        edit_effect_control_bar = Resources.ImageResources.GetBitmap462
        edit_effect_control_bg = Resources.ImageResources.GetBitmap47
        ' These field names are spelled wartermark, while some of the members they read from use
        ' Watermark. Code that reads these fields must use the field spelling exactly, because the
        ' members' names have no effect on the fields' names.
        edit_wartermark_fold = Resources.ImageResources.LoadImage30
        edit_wartermark_fold_down = Resources.ImageResources.GetEditWatermarkFoldDown
        edit_wartermark_fold_hover = Resources.ImageResources.LoadImage32
        edit_wartermark_font = Resources.ImageResources.GetEditWatermarkFont
        edit_wartermark_font_down = Resources.ImageResources.LoadImage34
        edit_wartermark_font_hover = Resources.ImageResources.LoadImage35

        ' raduis_check and raduis_check_selected hold two states in two fields, and any code that
        ' reads them must keep the spelling raduis.
        raduis_check = Resources.ImageResources.ResourceBitmap27
        raduis_check_selected = Resources.ImageResources.GetRadiusCheckSelected

        ' wartermaker_control is a single field, separate from the edit_wartermark_* fields above.
        wartermaker_control = Resources.ImageResources.GetBitmap202

        ' The subtitle_charset states are listed normal, hover, down, the reverse of the order
        ' used elsewhere. Because each line sets a different field, the listing order has no
        ' effect.
        subtitle_charset_normal = Resources.ImageResources.GetSubtitleCharsetNormal
        subtitle_charset_hover = Resources.ImageResources.BitmapResource25498
        subtitle_charset_down = Resources.ImageResources.BitmapResource25452

        ' player_subtitle_show_* and player_subtitle_hide_* are two independent three-state sets;
        ' nothing in Refresh links the show set to the hide set.
        player_subtitle_show_normal = Resources.ImageResources.GetBitmap10944
        player_subtitle_show_hover = Resources.ImageResources.GetBitmap10888
        player_subtitle_show_down = Resources.ImageResources.GetBitmap10834

        player_subtitle_hide_normal = Resources.ImageResources.GetBitmap10776
        player_subtitle_hide_hover = Resources.ImageResources.GetBitmap10720
        player_subtitle_hide_down = Resources.ImageResources.GetBitmap10666

        ' From here each Profile_* field is filled by one member access. Many container names
        ' repeat the same suffixes (_dvd_quality, _hd1080p, _hd720, _mobile_quality,
        ' _same_as_source, _tv_quality), and the matching _4k fields are assigned in a later
        ' block. Giving one container a new suffix therefore means adding a line here and a field
        ' for it in the Images module. A few names also have an _icons field.
        Profile_amv = Resources.ImageResources.ImageResource11716
        Profile_amv_icons = Resources.ImageResources.ImageResource11742
        Profile_android = Resources.ImageResources.ImageResource11780
        Profile_android_icons = Resources.ImageResources.ImageResource11814
        Profile_apple = Resources.ImageResources.ImageResource11860
        ' Profile_apple_1_3gs here and Profile_apple_iphone_1_3gs further down are different
        ' fields read from different members, so updating one does not change the other.
        Profile_apple_1_3gs = Resources.ImageResources.GetProfileApple13gs
        Profile_apple_4_4s = Resources.ImageResources.ImageResource11932
        Profile_apple_5_5s = Resources.ImageResources.ImageResource11972
        Profile_apple_6 = Resources.ImageResources.ImageResource12012
        Profile_apple_6plus = Resources.ImageResources.ImageResource12046
        Profile_apple_ipad3 = Resources.ImageResources.ImageResource12370
        Profile_apple_ipod = Resources.ImageResources.ImageResource12802
        Profile_apple_quicktime = Resources.ImageResources.ImageResource13224
        Profile_apple_same_as_source = Resources.ImageResources.ImageResource13272
        Profile_apple_touch = Resources.ImageResources.ImageResource13332
        Profile_apple_tv = Resources.ImageResources.ImageResource13374
        ' Profile_audio and the Profile_audio_* fields below each read their own member, and this
        ' group has none of the quality suffixes used by the video containers.
        Profile_audio = Resources.ImageResources.ImageResource13990
        Profile_audio_aiff = Resources.ImageResources.BitmapResource01
        Profile_audio_aac = Resources.ImageResources.ImageResource14020
        Profile_audio_ac3 = Resources.ImageResources.GetProfileAudioAc3
        Profile_audio_dts = Resources.ImageResources.BitmapResource02
        Profile_audio_flac = Resources.ImageResources.BitmapResource03
        Profile_audio_m4a = Resources.ImageResources.BitmapResource04
        Profile_audio_m4r = Resources.ImageResources.BitmapResource05
        Profile_audio_mp2 = Resources.ImageResources.BitmapResource06
        Profile_audio_mp3 = Resources.ImageResources.BitmapResource07
        Profile_audio_ogg = Resources.ImageResources.BitmapResource08
        Profile_audio_real = Resources.ImageResources.BitmapResource09
        Profile_audio_wav = Resources.ImageResources.BitmapResource10
        Profile_audio_wma = Resources.ImageResources.BitmapResource11
        ' The suffixed Profile_avi fields follow directly here, but Profile_avi_4k is set in the
        ' 4k block further down, not in this run.
        Profile_avi = Resources.ImageResources.BitmapResource12
        Profile_avi_dvd_quality = Resources.ImageResources.BitmapResource14
        Profile_avi_hd1080p = Resources.ImageResources.BitmapResource15
        Profile_avi_hd720 = Resources.ImageResources.BitmapResource16
        Profile_avi_mobile_quality = Resources.ImageResources.GetProfileAviMobileQuality
        Profile_avi_same_as_source = Resources.ImageResources.BitmapResource18
        Profile_avi_tv_quality = Resources.ImageResources.BitmapResource19
        Profile_dvd = Resources.ImageResources.BitmapResource28
        Profile_dvd_icons = Resources.ImageResources.BitmapResource29
        Profile_flv = Resources.ImageResources.BitmapResource37
        Profile_flv_dvd_quality = Resources.ImageResources.BitmapResource39
        Profile_flv_hd1080p = Resources.ImageResources.BitmapResource40
        Profile_flv_hd720 = Resources.ImageResources.BitmapResource41
        Profile_flv_mobile_quality = Resources.ImageResources.BitmapResource42
        Profile_flv_same_as_source = Resources.ImageResources.BitmapResource43
        Profile_flv_tv_quality = Resources.ImageResources.BitmapResource44
        ' Profile_hd1080p has no container in its name and is a separate field from every
        ' Profile_<name>_hd1080p field.
        Profile_hd1080p = Resources.ImageResources.BitmapResource51
        Profile_html5 = Resources.ImageResources.GetBitmap26
        Profile_html5_dvd_quality = Resources.ImageResources.GetBitmap203
        Profile_html5_hd1080p = Resources.ImageResources.GetBitmap212
        Profile_html5_hd720 = Resources.ImageResources.GetBitmap22
        Profile_html5_mobile_quality = Resources.ImageResources.GetBitmap232
        Profile_html5_same_as_source = Resources.ImageResources.GetBitmap24
        Profile_html5_tv_quality = Resources.ImageResources.GetBitmap25
        Profile_mkv = Resources.ImageResources.GetBitmap38
        Profile_mkv_dvd_quality = Resources.ImageResources.GetBitmap40
        Profile_mkv_hd1080p = Resources.ImageResources.GetBitmap412
        Profile_mkv_hd720 = Resources.ImageResources.GetBitmap422
        Profile_mkv_mobile_quality = Resources.ImageResources.GetBitmap502
        Profile_mkv_same_as_source = Resources.ImageResources.GetProfileMkvSameAsSource
        Profile_mkv_tv_quality = Resources.ImageResources.GetBitmap52
        ' The Profile_mp4 set reads from LoadBitmap members while the mkv set above reads from
        ' GetBitmap members. Each field's value depends only on its own right-hand member.
        Profile_mp4 = Resources.ImageResources.LoadBitmap19010
        Profile_mp4_dvd_quality = Resources.ImageResources.LoadBitmap19068
        Profile_mp4_hd1080p = Resources.ImageResources.LoadBitmap19118
        Profile_mp4_hd720 = Resources.ImageResources.LoadBitmap19160
        Profile_mp4_mobile_quality = Resources.ImageResources.LoadBitmap19198
        Profile_mp4_same_as_source = Resources.ImageResources.LoadBitmap19254
        Profile_mp4_tv_quality = Resources.ImageResources.LoadBitmap19310
        ' Profile_sony has only hd1080p, hd720 and same_as_source variants in this method, unlike
        ' the containers around it that have six suffixes.
        Profile_sony = Resources.ImageResources.LoadBitmap20822
        Profile_sony_hd1080p = Resources.ImageResources.LoadBitmap20850
        Profile_sony_hd720 = Resources.ImageResources.LoadBitmap20894
        Profile_sony_same_as_source = Resources.ImageResources.LoadBitmap20934
        Profile_swf = Resources.ImageResources.LoadBitmap20992
        Profile_swf_dvd_quality = Resources.ImageResources.LoadBitmap21018
        Profile_swf_hd1080p = Resources.ImageResources.LoadBitmap21068
        Profile_swf_hd720 = Resources.ImageResources.LoadBitmap21110
        Profile_swf_mobile_quality = Resources.ImageResources.LoadBitmap21148
        Profile_swf_same_as_source = Resources.ImageResources.ResourceBitmap01
        Profile_swf_tv_quality = Resources.ImageResources.ResourceBitmap02
        Profile_wmv = Resources.ImageResources.ResourceBitmap11
        Profile_wmv_dvd_quality = Resources.ImageResources.ResourceBitmap13
        Profile_wmv_hd1080p = Resources.ImageResources.ResourceBitmap14
        Profile_wmv_hd720 = Resources.ImageResources.GetProfileWmvHd720
        Profile_wmv_mobile_quality = Resources.ImageResources.GetProfileWmvMobileQuality
        Profile_wmv_same_as_source = Resources.ImageResources.ResourceBitmap17
        Profile_wmv_tv_quality = Resources.ImageResources.ResourceBitmap18
        Profile_youtube = Resources.ImageResources.ResourceBitmap19
        Profile_youtube_dvd_quality = Resources.ImageResources.ResourceBitmap21
        Profile_youtube_hd1080p = Resources.ImageResources.ResourceBitmap22
        Profile_youtube_hd720 = Resources.ImageResources.ResourceBitmap23
        Profile_youtube_mobile_quality = Resources.ImageResources.ResourceBitmap24
        Profile_youtube_same_as_source = Resources.ImageResources.ResourceBitmap25
        Profile_youtube_tv_quality = Resources.ImageResources.ResourceBitmap26
        ' Most of the following containers (asf, dv, hevc, m4v, mkv_hevc, mov, ogv, vob) have
        ' their base fields assigned first and their suffixed fields in the run that follows,
        ' instead of keeping each container's set together. Profile_3gp has only a base field and
        ' an _icons field.
        Profile_3gp = Resources.ImageResources.GetBitmap11648
        Profile_3gp_icons = Resources.ImageResources.GetBitmap11676
        Profile_asf = Resources.ImageResources.ImageResource13642
        Profile_dv = Resources.ImageResources.BitmapResource21
        Profile_hevc = Resources.ImageResources.BitmapResource52
        Profile_m4v = Resources.ImageResources.GetBitmap302
        ' Profile_mkv_hevc is its own field, independent of both Profile_mkv and Profile_hevc.
        Profile_mkv_hevc = Resources.ImageResources.GetProfileMkvHevc
        Profile_mov = Resources.ImageResources.GetBitmap54
        Profile_ogv = Resources.ImageResources.LoadBitmap19388
        Profile_vob = Resources.ImageResources.ResourceBitmap04
        ' Grouping by container here creates no dependency: a suffixed field never reads its base
        ' field. The base assignments above could move without changing any result.
        Profile_asf_dvd_quality = Resources.ImageResources.ImageResource13700
        Profile_asf_hd1080p = Resources.ImageResources.ImageResource13750
        Profile_asf_hd720 = Resources.ImageResources.ImageResource13792
        Profile_asf_mobile_quality = Resources.ImageResources.ImageResource13830
        Profile_asf_same_as_source = Resources.ImageResources.GetProfileAsfSameAsSource
        Profile_asf_tv_quality = Resources.ImageResources.ImageResource13942
        Profile_dv_dvd_quality = Resources.ImageResources.BitmapResource22
        Profile_dv_hd1080p = Resources.ImageResources.BitmapResource23
        Profile_dv_hd720 = Resources.ImageResources.BitmapResource24
        Profile_dv_mobile_quality = Resources.ImageResources.BitmapResource25
        Profile_dv_same_as_source = Resources.ImageResources.BitmapResource26
        Profile_dv_tv_quality = Resources.ImageResources.BitmapResource27
        Profile_hevc_dvd_quality = Resources.ImageResources.BitmapResource54
        Profile_hevc_hd1080p = Resources.ImageResources.GetBitmap013
        Profile_hevc_hd720 = Resources.ImageResources.GetBitmap02
        Profile_hevc_mobile_quality = Resources.ImageResources.GetBitmap03
        Profile_hevc_same_as_source = Resources.ImageResources.GetBitmap043
        Profile_hevc_tv_quality = Resources.ImageResources.GetBitmap052
        Profile_m4v_dvd_quality = Resources.ImageResources.GetBitmap32
        Profile_m4v_hd1080p = Resources.ImageResources.GetBitmap33
        Profile_m4v_hd720 = Resources.ImageResources.GetBitmap342
        Profile_m4v_mobile_quality = Resources.ImageResources.GetProfileM4vMobileQuality
        Profile_m4v_same_as_source = Resources.ImageResources.GetBitmap362
        Profile_m4v_tv_quality = Resources.ImageResources.GetBitmap372
        Profile_mkv_hevc_dvd_quality = Resources.ImageResources.GetBitmap44
        Profile_mkv_hevc_hd1080p = Resources.ImageResources.GetBitmap452
        Profile_mkv_hevc_hd720 = Resources.ImageResources.GetBitmap46
        Profile_mkv_hevc_mobile_quality = Resources.ImageResources.GetBitmap472
        Profile_mkv_hevc_same_as_source = Resources.ImageResources.GetBitmap48
        Profile_mkv_hevc_tv_quality = Resources.ImageResources.GetBitmap492
        Profile_mov_dvd_quality = Resources.ImageResources.LoadBitmap18720
        Profile_mov_hd1080p = Resources.ImageResources.LoadBitmap18770
        Profile_mov_hd720 = Resources.ImageResources.LoadBitmap18812
        Profile_mov_mobile_quality = Resources.ImageResources.LoadBitmap18850
        Profile_mov_same_as_source = Resources.ImageResources.LoadBitmap18906
        Profile_mov_tv_quality = Resources.ImageResources.GetProfileMovTvQuality
        Profile_ogv_dvd_quality = Resources.ImageResources.LoadBitmap19446
        Profile_ogv_hd1080p = Resources.ImageResources.GetProfileOgvHd1080p
        Profile_ogv_hd720 = Resources.ImageResources.GetProfileOgvHd720
        Profile_ogv_mobile_quality = Resources.ImageResources.LoadBitmap19576
        Profile_ogv_same_as_source = Resources.ImageResources.LoadBitmap19632
        Profile_ogv_tv_quality = Resources.ImageResources.LoadBitmap19688
        Profile_vob_dvd_quality = Resources.ImageResources.ResourceBitmap05
        Profile_vob_hd1080p = Resources.ImageResources.ResourceBitmap06
        Profile_vob_hd720 = Resources.ImageResources.ResourceBitmap07
        Profile_vob_mobile_quality = Resources.ImageResources.ResourceBitmap08
        Profile_vob_same_as_source = Resources.ImageResources.ResourceBitmap09
        Profile_vob_tv_quality = Resources.ImageResources.ResourceBitmap10
        ' The brand-level fields, from Profile_archos through Profile_others, are single fields.
        ' The per-model fields for apple, htc and samsung follow below.
        Profile_archos = Resources.ImageResources.ImageResource13448
        Profile_blackberry = Resources.ImageResources.BitmapResource20
        Profile_game = Resources.ImageResources.BitmapResource45
        Profile_htc = Resources.ImageResources.GetBitmap06
        Profile_lg = Resources.ImageResources.GetBitmap292
        Profile_motorola = Resources.ImageResources.GetBitmap53
        Profile_nokia = Resources.ImageResources.LoadBitmap19358
        Profile_samsung = Resources.ImageResources.LoadBitmap19768
        Profile_tvs = Resources.ImageResources.ResourceBitmap03
        Profile_others = Resources.ImageResources.GetProfileOthers
        ' Profile_apple_apple_tv, Profile_apple_new_apple_tv and Profile_apple_tv2 are three
        ' separate fields, and the Profile_apple_tv assigned earlier is a fourth. Each reads its
        ' own member.
        Profile_apple_apple_tv = Resources.ImageResources.ImageResource12088
        Profile_apple_ipad_2 = Resources.ImageResources.ImageResource12176
        Profile_apple_ipad_air = Resources.ImageResources.ImageResource12220
        Profile_apple_ipad_mini = Resources.ImageResources.ImageResource12268
        Profile_apple_ipad_mini2 = Resources.ImageResources.ImageResource12318
        ' Profile_apple_ipad is assigned after Profile_apple_ipad_2 and the other iPad fields; the
        ' order of these lines has no bearing on the values.
        Profile_apple_ipad = Resources.ImageResources.ImageResource12136
        Profile_apple_ipad4 = Resources.ImageResources.ImageResource12412
        Profile_apple_iphone_1_3gs = Resources.ImageResources.GetProfileAppleIphone13gs
        Profile_apple_iphone4 = Resources.ImageResources.ImageResource12510
        Profile_apple_iphone4s = Resources.ImageResources.ImageResource12556
        Profile_apple_iphone5 = Resources.ImageResources.ImageResource12604
        Profile_apple_iphone5c = Resources.ImageResources.ImageResource12650
        Profile_apple_iphone5s = Resources.ImageResources.ImageResource12698
        Profile_apple_iphone6_plus = Resources.ImageResources.ImageResource12746
        Profile_apple_ipod_classic = Resources.ImageResources.ImageResource12842
        Profile_apple_ipod_nano = Resources.ImageResources.ImageResource12898
        Profile_apple_ipod_touch_1_3 = Resources.ImageResources.ImageResource12948
        Profile_apple_ipod_touch_4 = Resources.ImageResources.ImageResource13008
        Profile_apple_ipod_touch_5 = Resources.ImageResources.ImageResource13064
        Profile_apple_new_apple_tv = Resources.ImageResources.ImageResource13120
        Profile_apple_new_ipad = Resources.ImageResources.ImageResource13176
        Profile_apple_tv2 = Resources.ImageResources.GetProfileAppleTv2
        ' The Profile_htc_* model fields are distinct from the brand field Profile_htc set above
        ' and do not read it.
        Profile_htc_aria = Resources.ImageResources.GetProfileHtcAria
        Profile_htc_desire = Resources.ImageResources.GetBitmap082
        Profile_htc_diamond = Resources.ImageResources.GetBitmap09
        Profile_htc_droid_incredible = Resources.ImageResources.GetBitmap102
        Profile_htc_evo_4g = Resources.ImageResources.GetBitmap11
        Profile_htc_flyer = Resources.ImageResources.GetBitmap123
        Profile_htc_hd2 = Resources.ImageResources.GetBitmap132
        Profile_htc_hd7 = Resources.ImageResources.GetBitmap142
        Profile_htc_one = Resources.ImageResources.GetBitmap153
        Profile_htc_sensation = Resources.ImageResources.GetProfileHtcSensation
        Profile_htc_surround = Resources.ImageResources.GetProfileHtcSurround
        Profile_htc_vivid = Resources.ImageResources.GetProfileHtcVivid
        Profile_htc_wildfire = Resources.ImageResources.GetBitmap192
        ' Likewise, the Profile_samsung_* model fields stand beside Profile_samsung without
        ' reading it.
        Profile_samsung_captivate = Resources.ImageResources.LoadBitmap19802
        Profile_samsung_epic_4g = Resources.ImageResources.LoadBitmap19856
        Profile_samsung_fascinate = Resources.ImageResources.LoadBitmap19906
        Profile_samsung_focus_i917 = Resources.ImageResources.LoadBitmap19960
        Profile_samsung_galaxy_nexus = Resources.ImageResources.LoadBitmap20016
        Profile_samsung_galaxy_note = Resources.ImageResources.LoadBitmap20076
        Profile_samsung_galaxy_s = Resources.ImageResources.LoadBitmap20134
        Profile_samsung_galaxy_s2 = Resources.ImageResources.LoadBitmap20186
        Profile_samsung_galaxy_s3 = Resources.ImageResources.LoadBitmap20240
        Profile_samsung_galaxy_s4 = Resources.ImageResources.LoadBitmap20294
        Profile_samsung_galaxy_s5 = Resources.ImageResources.LoadBitmap20348
        Profile_samsung_galaxy_s6 = Resources.ImageResources.LoadBitmap20402
        Profile_samsung_galaxy_spica = Resources.ImageResources.LoadBitmap20456
        Profile_samsung_galaxy_tab = Resources.ImageResources.LoadBitmap20516
        Profile_samsung_i7500 = Resources.ImageResources.LoadBitmap20572
        Profile_samsung_intercept = Resources.ImageResources.LoadBitmap20618
        Profile_samsung_mesmerize = Resources.ImageResources.LoadBitmap20672
        Profile_samsung_moment = Resources.ImageResources.LoadBitmap20726
        Profile_samsung_mythic = Resources.ImageResources.GetProfileSamsungMythic
        ' The menu_* fields in this block have only a base and a hover state, unlike the
        ' three-state menu_down, menu_hover and menu_normal set near the top.
        menu_preference = Resources.ImageResources.LoadBitmap42
        menu_preference_hover = Resources.ImageResources.LoadBitmap43
        menu_about = Resources.ImageResources.LoadBitmap15
        menu_about_hover = Resources.ImageResources.LoadBitmap16
        menu_help = Resources.ImageResources.LoadBitmap35
        menu_help_hover = Resources.ImageResources.LoadBitmap36
        menu_refresh = Resources.ImageResources.LoadBitmap44
        menu_refresh_hover = Resources.ImageResources.LoadBitmap45
        menu_register = Resources.ImageResources.LoadBitmap46
        menu_register_hover = Resources.ImageResources.LoadBitmap47

        ' register_lock, register_warning and register_ok are single fields, each read from its
        ' own member.
        register_lock = Resources.ImageResources.BitmapResource24838
        register_warning = Resources.ImageResources.BitmapResource24894
        register_ok = Resources.ImageResources.GetRegisterOk

        ' The lowercase profile_* fields below must differ from the Profile_* fields above by more
        ' than letter case. Visual Basic treats names that differ only in case as the same
        ' identifier, so a new Profile_info, for example, would be the same field as profile_info
        ' here.
        profile_arrow_in = Resources.ImageResources.ImageResource13562
        profile_info = Resources.ImageResources.GetBitmap28
        ' The profile_file_* fields pair a base with a hover state for audio, device and video;
        ' profile_file_shadow has no hover field.
        profile_file_audio = Resources.ImageResources.BitmapResource30
        profile_file_audio_hover = Resources.ImageResources.BitmapResource31
        profile_file_device = Resources.ImageResources.BitmapResource32
        profile_file_device_hover = Resources.ImageResources.BitmapResource33
        profile_file_video = Resources.ImageResources.BitmapResource35
        profile_file_video_hover = Resources.ImageResources.BitmapResource36
        profile_file_shadow = Resources.ImageResources.BitmapResource34

        ' The *_pop_* menu fields are three-state sets and are separate from the two-state menu_*
        ' fields above.
        menu_add_pop_down = Resources.ImageResources.LoadBitmap17
        menu_add_pop_hover = Resources.ImageResources.LoadBitmap18
        menu_add_pop_normal = Resources.ImageResources.LoadBitmap19
        menu_cleartasklist_pop_down = Resources.ImageResources.LoadBitmap20
        menu_cleartasklist_pop_hover = Resources.ImageResources.LoadBitmap21
        menu_cleartasklist_pop_normal = Resources.ImageResources.LoadBitmap22
        menu_edit_pop_down = Resources.ImageResources.GetMenuEditPopDown
        menu_edit_pop_hover = Resources.ImageResources.LoadBitmap30
        menu_edit_pop_normal = Resources.ImageResources.LoadBitmap31
        menu_play_pop_down = Resources.ImageResources.LoadBitmap39
        menu_play_pop_hover = Resources.ImageResources.GetMenuPlayPopHover
        menu_play_pop_normal = Resources.ImageResources.LoadBitmap41
        menu_removeselected_pop_down = Resources.ImageResources.LoadBitmap48
        menu_removeselected_pop_hover = Resources.ImageResources.LoadBitmap49
        menu_removeselected_pop_normal = Resources.ImageResources.LoadBitmap50

        menu_source_down = Resources.ImageResources.LoadBitmap51
        menu_source_hover = Resources.ImageResources.LoadBitmap52
        menu_source_normal = Resources.ImageResources.LoadBitmap53

        ' menu_convert has hover and normal fields here but no down field.
        menu_convert_hover = Resources.ImageResources.LoadBitmap23
        menu_convert_normal = Resources.ImageResources.GetMenuConvertNormal

        menu_folder_down = Resources.ImageResources.LoadBitmap32
        menu_folder_hover = Resources.ImageResources.LoadBitmap33
        menu_folder_normal = Resources.ImageResources.LoadBitmap34
        menu_delete_download_down = Resources.ImageResources.LoadBitmap25
        menu_delete_download_hover = Resources.ImageResources.LoadBitmap26
        menu_delete_download_normal = Resources.ImageResources.LoadBitmap27

        ' edit_trim, edit_adjust, edit_effect, edit_watermark and edit_subtitle each get a plain
        ' field and a _disable field. The spelling watermark here differs from the wartermark
        ' fields above, so these are separate fields.
        edit_trim = Resources.ImageResources.LoadImage28
        edit_adjust = Resources.ImageResources.GetBitmap34
        edit_effect = Resources.ImageResources.GetBitmap442
        edit_watermark = Resources.ImageResources.LoadImage36
        edit_subtitle = Resources.ImageResources.LoadImage26
        edit_trim_disable = Resources.ImageResources.LoadImage29
        edit_adjust_disable = Resources.ImageResources.GetBitmap392
        edit_effect_disable = Resources.ImageResources.GetBitmap482
        edit_watermark_disable = Resources.ImageResources.LoadImage37
        edit_subtitle_disable = Resources.ImageResources.GetEditSubtitleDisable

        ' These _4k fields complete the per-container suffix sets begun above. Each is an
        ' independent field, and none is derived from the hd1080p or hd720 values.
        Profile_asf_4k = Resources.ImageResources.ImageResource13668
        Profile_avi_4k = Resources.ImageResources.BitmapResource13
        Profile_flv_4k = Resources.ImageResources.BitmapResource38
        Profile_hevc_4k = Resources.ImageResources.BitmapResource53
        Profile_html5_4k = Resources.ImageResources.GetBitmap272
        Profile_m4v_4k = Resources.ImageResources.GetBitmap312
        Profile_mkv_4k = Resources.ImageResources.GetBitmap39
        Profile_mov_4k = Resources.ImageResources.LoadBitmap18688
        Profile_mp4_4k = Resources.ImageResources.LoadBitmap19036
        Profile_ogv_4k = Resources.ImageResources.GetProfileOgv4k
        Profile_wmv_4k = Resources.ImageResources.ResourceBitmap12
        Profile_youtube_4k = Resources.ImageResources.ResourceBitmap20

        ' Each Download_* name has a single field, except paste and radar, which also have hover
        ' fields.
        Download_downloading = Resources.ImageResources.GetBitmap20
        Download_error = Resources.ImageResources.GetBitmap21
        Download_icon = Resources.ImageResources.GetBitmap223
        Download_initial = Resources.ImageResources.GetBitmap23
        Download_ok = Resources.ImageResources.GetBitmap242
        Download_paste = Resources.ImageResources.GetBitmap252
        Download_paste_hover = Resources.ImageResources.GetBitmap262
        Download_radar = Resources.ImageResources.GetBitmap27
        Download_radar_hover = Resources.ImageResources.GetBitmap282
        Download_stop = Resources.ImageResources.GetBitmap29
        Download_waiting = Resources.ImageResources.GetBitmap30

        ' mv_view_eye_normal is assigned here and mv_view_eye_hover further down; as with every
        ' line in Refresh, placement does not affect the value.
        mv_view_eye_normal = Resources.ImageResources.GetBitmap9454
        mv_add_local_music = Resources.ImageResources.GetBitmap7660
        mv_delete_images = Resources.ImageResources.GetBitmap7714
        mv_delete_music = Resources.ImageResources.GetBitmap7750
        mv_delete_music_hover = Resources.ImageResources.GetBitmap7784
        mv_delete_one_image_down = Resources.ImageResources.GetBitmap7830
        mv_delete_one_image_hover = Resources.ImageResources.GetBitmap7882
        mv_delete_one_image_normal = Resources.ImageResources.GetBitmap7936
        mv_icon = Resources.ImageResources.GetBitmap9262
        mv_pictovideo_save = Resources.ImageResources.GetBitmap9280
        mv_video_addpics = Resources.ImageResources.GetBitmap9380
        mv_view_eye_hover = Resources.ImageResources.GetBitmap9416
        mv_bg = Resources.ImageResources.GetBitmap7700
        mv_preview = Resources.ImageResources.GetBitmap9320
        mv_preview_hover = Resources.ImageResources.GetBitmap9344
        ' Each mv_effect_* field, including mv_effect_None, gets its own member access, one field
        ' per listed name. An effect name with no line here is not set by this method.
        mv_effect_Accord = Resources.ImageResources.GetBitmap7992
        mv_effect_Bubbles = Resources.ImageResources.GetBitmap8028
        mv_effect_Central = Resources.ImageResources.GetBitmap8066
        mv_effect_CentralTurn = Resources.ImageResources.GetBitmap8104
        mv_effect_Crumple = Resources.ImageResources.GetBitmap8150
        mv_effect_CrumpleClose = Resources.ImageResources.GetBitmap8188
        mv_effect_Disco = Resources.ImageResources.GetBitmap8236
        mv_effect_Door = Resources.ImageResources.GetBitmap8270
        mv_effect_DoorClose = Resources.ImageResources.GetMvEffectDoorClose
        mv_effect_FlipPage = Resources.ImageResources.GetBitmap8344
        mv_effect_FlipPageDown = Resources.ImageResources.GetBitmap8384
        mv_effect_Funnel = Resources.ImageResources.GetBitmap8432
        mv_effect_FunnelUp = Resources.ImageResources.GetBitmap8468
        mv_effect_Marbles = Resources.ImageResources.GetMvEffectMarbles
        mv_effect_None = Resources.ImageResources.GetBitmap8546
        mv_effect_Peel = Resources.ImageResources.GetBitmap8578
        mv_effect_PeelDown = Resources.ImageResources.GetBitmap8610
        mv_effect_Push = Resources.ImageResources.GetBitmap8650
        mv_effect_Ripple = Resources.ImageResources.GetBitmap8682
        mv_effect_RippleNW = Resources.ImageResources.GetBitmap8718
        mv_effect_Scratch = Resources.ImageResources.GetBitmap8758
        mv_effect_ScratchMerge = Resources.ImageResources.GetBitmap8796
        mv_effect_SlideIn = Resources.ImageResources.GetBitmap8844
        mv_effect_SlideInSW = Resources.ImageResources.GetBitmap8882
        mv_effect_Swing = Resources.ImageResources.GetBitmap8924
        mv_effect_VenetianBlinds = Resources.ImageResources.GetBitmap8958
        mv_effect_VenetianBlindsCheq = Resources.ImageResources.GetBitmap9010
        mv_effect_VenetianBlindsDiam = Resources.ImageResources.GetBitmap9070
        mv_effect_VenetianBlindsHOR = Resources.ImageResources.GetBitmap9130
        mv_effect_Weave = Resources.ImageResources.GetBitmap9188
        mv_effect_WeaveHOR = Resources.ImageResources.GetBitmap9222


        ' Most recording_* fields pair a base with a _hover state. Some, such as
        ' recording_options, also have a _down field, and others, such as recording_icon, are
        ' single.
        recording_arrow_up = Resources.ImageResources.ResourceBitmap32
        recording_arrow_hover = Resources.ImageResources.ResourceBitmap31
        recording_audio_input = Resources.ImageResources.ResourceBitmap33
        recording_audio_input_hover = Resources.ImageResources.ResourceBitmap34
        recording_back = Resources.ImageResources.ResourceBitmap35
        recording_back_hover = Resources.ImageResources.ResourceBitmap36
        recording_brush = Resources.ImageResources.ResourceBitmap37
        recording_brush_hover = Resources.ImageResources.ResourceBitmap38
        recording_camera_add = Resources.ImageResources.ResourceBitmap39
        recording_camera_arrow = Resources.ImageResources.ResourceBitmap40
        recording_camera_none = Resources.ImageResources.ResourceBitmap41
        recording_camera_remove = Resources.ImageResources.ResourceBitmap42
        recording_connect_webcam = Resources.ImageResources.ResourceBitmap43
        recording_edit = Resources.ImageResources.ResourceBitmap44
        recording_edit_hover = Resources.ImageResources.ResourceBitmap45
        recording_ellipse = Resources.ImageResources.ResourceBitmap46
        recording_ellipse_hover = Resources.ImageResources.ResourceBitmap47
        recording_eraser = Resources.ImageResources.ResourceBitmap48
        recording_eraser_hover = Resources.ImageResources.ResourceBitmap49
        recording_font = Resources.ImageResources.ResourceBitmap50
        recording_font_hover = Resources.ImageResources.ResourceBitmap51
        recording_icon = Resources.ImageResources.ResourceBitmap52
        recording_line = Resources.ImageResources.ResourceBitmap53
        recording_line_hover = Resources.ImageResources.ResourceBitmap54
        recording_marker_pen = Resources.ImageResources.BitmapResource23580
        recording_marker_pen_hover = Resources.ImageResources.BitmapResource23624
        recording_options = Resources.ImageResources.BitmapResource23680
        recording_options_down = Resources.ImageResources.BitmapResource23718
        recording_options_hover = Resources.ImageResources.BitmapResource23766
        recording_pause = Resources.ImageResources.BitmapResource23816
        recording_pause_hover = Resources.ImageResources.BitmapResource23850
        recording_pen_large = Resources.ImageResources.BitmapResource23896
        recording_pen_middle = Resources.ImageResources.BitmapResource23938
        recording_pen_small = Resources.ImageResources.BitmapResource23982
        recording_record = Resources.ImageResources.BitmapResource24024
        recording_record_arrow = Resources.ImageResources.BitmapResource24060
        recording_record_arrow_hover = Resources.ImageResources.BitmapResource24108
        recording_record_camera = Resources.ImageResources.BitmapResource24168
        recording_record_display = Resources.ImageResources.BitmapResource24218
        recording_record_mouse = Resources.ImageResources.BitmapResource24270
        recording_record_select = Resources.ImageResources.BitmapResource24318
        recording_record_sound = Resources.ImageResources.BitmapResource24368
        recording_square = Resources.ImageResources.BitmapResource24598
        recording_square_hover = Resources.ImageResources.BitmapResource24634
        recording_stop = Resources.ImageResources.BitmapResource24762
        recording_stop_hover = Resources.ImageResources.BitmapResource24794
        ' recording_arrow and recording_arrow_down are set after the rest of the recording group,
        ' apart from recording_arrow_up and recording_arrow_hover at its start. The split has no
        ' effect, since each line writes a different field.
        recording_arrow = Resources.ImageResources.ResourceBitmap29
        recording_arrow_down = Resources.ImageResources.ResourceBitmap30
        recording_record_stop = Resources.ImageResources.BitmapResource24416
        recording_start = Resources.ImageResources.BitmapResource24682
        recording_start_hover = Resources.ImageResources.BitmapResource24716
        recording_sound = Resources.ImageResources.BitmapResource24462
        recording_sound_none = Resources.ImageResources.BitmapResource24496
        recording_sound_none_sample = Resources.ImageResources.BitmapResource24540

        ' list_arrow_blue and list_arrow_gray are set here, apart from the other list_* fields;
        ' each is independent.
        list_arrow_blue = Resources.ImageResources.LoadImage42
        list_arrow_gray = Resources.ImageResources.LoadImage43
        ' player_loop_*, player_noloop_* and the three player_size_* sets make five three-state
        ' groups, with each state read from its own member.
        player_loop_down = Resources.ImageResources.GetBitmap9932
        player_loop_hover = Resources.ImageResources.GetBitmap9968
        player_loop_normal = Resources.ImageResources.GetBitmap10006
        player_noloop_down = Resources.ImageResources.GetPlayerNoloopDown
        player_noloop_hover = Resources.ImageResources.GetBitmap10086
        player_noloop_normal = Resources.ImageResources.GetBitmap10128
        player_size_half_down = Resources.ImageResources.GetBitmap10228
        player_size_half_hover = Resources.ImageResources.GetBitmap10274
        player_size_half_normal = Resources.ImageResources.GetBitmap10322
        player_size_once_down = Resources.ImageResources.GetBitmap10372
        player_size_once_hover = Resources.ImageResources.GetBitmap10418
        player_size_once_normal = Resources.ImageResources.GetBitmap10466
        player_size_twice_down = Resources.ImageResources.GetBitmap10516
        player_size_twice_hover = Resources.ImageResources.GetBitmap10564
        player_size_twice_normal = Resources.ImageResources.GetBitmap10614
        ' Among these four edit_adjust fields, delaytime_normal is written before the addtime pair
        ' and delaytime_hover after it; the order of the four lines has no effect on the values.
        edit_adjust_delaytime_normal = Resources.ImageResources.GetBitmap382
        edit_adjust_addtime_hover = Resources.ImageResources.GetBitmap35
        edit_adjust_addtime_normal = Resources.ImageResources.GetBitmap36
        edit_adjust_delaytime_hover = Resources.ImageResources.GetBitmap37

        ' profile_gif and its size fields are written in lowercase, but Visual Basic would treat
        ' Profile_gif, in any casing, as the same field.
        profile_gif = Resources.ImageResources.GetProfileGif
        profile_gif_same_as_source = Resources.ImageResources.BitmapResource49
        profile_gif_large = Resources.ImageResources.BitmapResource47
        profile_gif_middle = Resources.ImageResources.BitmapResource48
        profile_gif_small = Resources.ImageResources.BitmapResource50

        ' pop_invalid, pop_right and pop_trial add to the pop_* set from the top of the method;
        ' each is a single field.
        pop_invalid = Resources.ImageResources.GetBitmap11352
        pop_right = Resources.ImageResources.GetBitmap11422

        pop_trial = Resources.ImageResources.GetBitmap11444

        ' The top_menu_account and top_menu_message sets have all three states, while tutorial and
        ' forum have only normal and hover.
        top_menu_account_normal = Resources.ImageResources.BitmapResource25690
        top_menu_account_hover = Resources.ImageResources.GetTopMenuAccountHover
        top_menu_account_down = Resources.ImageResources.BitmapResource25596
        top_menu_message_normal = Resources.ImageResources.GetBitmap022
        top_menu_message_hover = Resources.ImageResources.GetBitmap01
        top_menu_message_down = Resources.ImageResources.BitmapResource25740
        tutorial_normal = Resources.ImageResources.GetTutorialNormal
        tutorial_hover = Resources.ImageResources.GetBitmap04
        forum_normal = Resources.ImageResources.GetForumNormal
        forum_hover = Resources.ImageResources.GetForumHover
        ' player_pic is written with an explicit empty argument list, which behaves the same as
        ' the forms without it.
        player_pic = Resources.ImageResources.GetBitmap10172()
        logo = Resources.ImageResources.LoadBitmap05
        logo_img = Resources.ImageResources.LoadBitmap06
        ' poweredby is the last field written. Once this line completes without an exception,
        ' every field in Refresh holds the value fetched during this call.
        poweredby = Resources.ImageResources.GetBitmap11526
    End Sub

End Module
End Namespace
