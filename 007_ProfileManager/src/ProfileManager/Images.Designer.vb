Namespace ProfileManager
Partial Public Module Images

    Public Property edit_play_pre_file_down As System.Drawing.Image
        Get
            Return ProfileImage062
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage062 = value
        End Set
    End Property
    Public Property edit_play_pre_file_hover As System.Drawing.Image
        Get
            Return ProfileImage063
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage063 = value
        End Set
    End Property
    Public Property edit_play_pre_video As System.Drawing.Image
        Get
            Return ProfileImage064
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage064 = value
        End Set
    End Property
    Public Property edit_play_pre_video_down As System.Drawing.Image
        Get
            Return ProfileImage065
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage065 = value
        End Set
    End Property
    Public Property edit_play_pre_video_hover As System.Drawing.Image
        Get
            Return ProfileImage066
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage066 = value
        End Set
    End Property
    Public Property edit_play_select As System.Drawing.Image
        Get
            Return ProfileImage067
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage067 = value
        End Set
    End Property
    Public Property edit_play_select_disable As System.Drawing.Image
        Get
            Return ProfileImage068
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage068 = value
        End Set
    End Property
    Public Property edit_play_select_hover As System.Drawing.Image
        Get
            Return ProfileImage069
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage069 = value
        End Set
    End Property
    Public Property edit_play_select_left As System.Drawing.Image
        Get
            Return ProfileImage070
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage070 = value
        End Set
    End Property
    Public Property edit_play_select_right As System.Drawing.Image
        Get
            Return ProfileImage071
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage071 = value
        End Set
    End Property
    Public Property edit_play_stop_down As System.Drawing.Image
        Get
            Return ProfileImage072
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage072 = value
        End Set
    End Property
    Public Property edit_play_stop_hover As System.Drawing.Image
        Get
            Return ProfileImage073
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage073 = value
        End Set
    End Property
    Public Property edit_reset As System.Drawing.Image
        Get
            Return ProfileImage074
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage074 = value
        End Set
    End Property
    Public Property edit_reset_hover As System.Drawing.Image
        Get
            Return ProfileImage075
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage075 = value
        End Set
    End Property
    Public Property edit_stop_select As System.Drawing.Image
        Get
            Return ProfileImage076
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage076 = value
        End Set
    End Property
    Public Property edit_subtitle As System.Drawing.Image
        Get
            Return ProfileImage077
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage077 = value
        End Set
    End Property
    Public Property edit_subtitle_disable As System.Drawing.Image
        Get
            Return ProfileImage078
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage078 = value
        End Set
    End Property
    Public Property edit_trim As System.Drawing.Image
        Get
            Return ProfileImage079
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage079 = value
        End Set
    End Property
    Public Property edit_trim_disable As System.Drawing.Image
        Get
            Return ProfileImage080
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage080 = value
        End Set
    End Property
    Public Property edit_wartermark_fold As System.Drawing.Image
        Get
            Return ProfileImage081
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage081 = value
        End Set
    End Property
    Public Property edit_wartermark_fold_down As System.Drawing.Image
        Get
            Return ProfileImage082
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage082 = value
        End Set
    End Property
    Public Property edit_wartermark_fold_hover As System.Drawing.Image
        Get
            Return ProfileImage083
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage083 = value
        End Set
    End Property
    Public Property edit_wartermark_font As System.Drawing.Image
        Get
            Return ProfileImage084
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage084 = value
        End Set
    End Property
    Public Property edit_wartermark_font_down As System.Drawing.Image
        Get
            Return ProfileImage085
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage085 = value
        End Set
    End Property
    Public Property edit_wartermark_font_hover As System.Drawing.Image
        Get
            Return ProfileImage086
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage086 = value
        End Set
    End Property
    Public Property edit_watermark As System.Drawing.Image
        Get
            Return ProfileImage087
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage087 = value
        End Set
    End Property
    Public Property edit_watermark_disable As System.Drawing.Image
        Get
            Return ProfileImage088
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage088 = value
        End Set
    End Property
    Public Property forum_hover As System.Drawing.Image
        Get
            Return ProfileImage089
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage089 = value
        End Set
    End Property
    Public Property forum_normal As System.Drawing.Image
        Get
            Return ProfileImage090
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage090 = value
        End Set
    End Property
    Public Property icon_convert As System.Drawing.Image
        Get
            Return ProfileImage091
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage091 = value
        End Set
    End Property
    Public Property icon_convert_large As System.Drawing.Image
        Get
            Return ProfileImage092
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage092 = value
        End Set
    End Property
    Public Property list_arrow_blue As System.Drawing.Image
        Get
            Return ProfileImage093
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage093 = value
        End Set
    End Property
    Public Property list_arrow_gray As System.Drawing.Image
        Get
            Return ProfileImage094
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage094 = value
        End Set
    End Property
    Public Property list_close_down As System.Drawing.Image
        Get
            Return ProfileImage095
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage095 = value
        End Set
    End Property
    Public Property list_close_hover As System.Drawing.Image
        Get
            Return ProfileImage096
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage096 = value
        End Set
    End Property
    Public Property list_close_normal As System.Drawing.Image
        Get
            Return ProfileImage097
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage097 = value
        End Set
    End Property
    Public Property list_converting As System.Drawing.Image
        Get
            Return ProfileImage098
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage098 = value
        End Set
    End Property
    Public Property list_edit As System.Drawing.Image
        Get
            Return ProfileImage099
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage099 = value
        End Set
    End Property
    Public Property list_edit_name As System.Drawing.Image
        Get
            Return ProfileImage100
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage100 = value
        End Set
    End Property
    Public Property list_fail As System.Drawing.Image
        Get
            Return ProfileImage101
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage101 = value
        End Set
    End Property
    Public Property list_finish As System.Drawing.Image
        Get
            Return ProfileImage102
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage102 = value
        End Set
    End Property
    Public Property list_input_arrow As System.Drawing.Image
        Get
            Return ProfileImage103
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage103 = value
        End Set
    End Property
    Public Property list_merge_lock As System.Drawing.Image
        Get
            Return ProfileImage104
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage104 = value
        End Set
    End Property
    Public Property list_program_bar As System.Drawing.Image
        Get
            Return ProfileImage105
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage105 = value
        End Set
    End Property
    Public Property list_program_bar_bg As System.Drawing.Image
        Get
            Return ProfileImage106
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage106 = value
        End Set
    End Property
    Public Property list_subtitle As System.Drawing.Image
        Get
            Return ProfileImage107
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage107 = value
        End Set
    End Property
    Public Property list_volume As System.Drawing.Image
        Get
            Return ProfileImage108
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage108 = value
        End Set
    End Property
    Public Property list_waiting As System.Drawing.Image
        Get
            Return ProfileImage109
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage109 = value
        End Set
    End Property
    Public Property logo As System.Drawing.Image
        Get
            Return ProfileImage110
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage110 = value
        End Set
    End Property
    Public Property logo_img As System.Drawing.Image
        Get
            Return ProfileImage111
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage111 = value
        End Set
    End Property
    Public Property max_down As System.Drawing.Image
        Get
            Return ProfileImage112
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage112 = value
        End Set
    End Property
    Public Property max_hover As System.Drawing.Image
        Get
            Return ProfileImage113
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage113 = value
        End Set
    End Property
    Public Property max_normal As System.Drawing.Image
        Get
            Return ProfileImage114
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage114 = value
        End Set
    End Property
    Public Property max_view_down As System.Drawing.Image
        Get
            Return ProfileImage115
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage115 = value
        End Set
    End Property
    Public Property max_view_hover As System.Drawing.Image
        Get
            Return ProfileImage116
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage116 = value
        End Set
    End Property
    Public Property max_view_normal As System.Drawing.Image
        Get
            Return ProfileImage117
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage117 = value
        End Set
    End Property
    Public Property menu_about As System.Drawing.Image
        Get
            Return ProfileImage118
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage118 = value
        End Set
    End Property
    Public Property menu_about_hover As System.Drawing.Image
        Get
            Return ProfileImage119
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage119 = value
        End Set
    End Property
    Public Property menu_add_pop_down As System.Drawing.Image
        Get
            Return ProfileImage120
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage120 = value
        End Set
    End Property
    Public Property menu_add_pop_hover As System.Drawing.Image
        Get
            Return ProfileImage121
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage121 = value
        End Set
    End Property
    Public Property menu_add_pop_normal As System.Drawing.Image
        Get
            Return ProfileImage122
        End Get
        Set(value As System.Drawing.Image)
            ProfileImage122 = value
        End Set
    End Property
End Module
End Namespace
