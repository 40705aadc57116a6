' Exposes a fixed set of named Image slots as read-write properties, each a thin pass-through to
' one ProfileImage field. The field number rises by one per property, from 123 for
' menu_cleartasklist_pop_down to 183 for mv_effect_FunnelUp, and the properties are ordered
' alphabetically by name. Module members are shared, so each slot holds one process-wide
' reference: whatever is assigned through a property is what every later reader of that property
' receives. No property loads, copies, validates or disposes anything, so the image a slot returns
' depends only on what was last stored in its field. No call order is required; a getter returns
' whatever its field currently holds.
Namespace ProfileManager
Partial Public Module Images
    ''' <summary>
    ''' The getter and setter touch only ProfileImage123. The parentheses around the returned field
    ''' are plain grouping, so the caller receives the same Image reference that is stored, not a
    ''' copy.
    ''' </summary>
    Public Property menu_cleartasklist_pop_down As Image
        Get
            Return (ProfileImage123)
        End Get
        Set(value As Image)
            ' Assignment replaces the reference with no null check and without disposing the image
            ' previously held, so Nothing is accepted and stored, and the old image is left to
            ' whoever else still references it.
            ProfileImage123 = value
        End Set
    End Property
    ''' <summary>
    ''' The menu_cleartasklist_pop set occupies 123, 124 and 125 in down, hover, normal order. That
    ''' suffix order repeats for every three-state set below, for example menu_delete_download at
    ''' 128–130 and menu_edit_pop at 132–134.
    ''' </summary>
    Public Property menu_cleartasklist_pop_hover As Image
        Get
            Return (ProfileImage124)
        End Get
        Set(value As Image)
            ProfileImage124 = value
        End Set
    End Property
    Public Property menu_cleartasklist_pop_normal As Image
        Get
            Return (ProfileImage125)
        End Get
        Set(value As Image)
            ProfileImage125 = value
        End Set
    End Property
    ''' <summary>
    ''' menu_convert has only hover and normal, at 126 and 127, so the numbering continues at 128
    ''' with no gap, and this prefix has no down slot.
    ''' </summary>
    Public Property menu_convert_hover As Image
        Get
            Return (ProfileImage126)
        End Get
        Set(value As Image)
            ProfileImage126 = value
        End Set
    End Property
    Public Property menu_convert_normal As Image
        Get
            Return (ProfileImage127)
        End Get
        Set(value As Image)
            ProfileImage127 = value
        End Set
    End Property
    Public Property menu_delete_download_down As Image
        Get
            Return (ProfileImage128)
        End Get
        Set(value As Image)
            ProfileImage128 = value
        End Set
    End Property
    Public Property menu_delete_download_hover As Image
        Get
            Return (ProfileImage129)
        End Get
        Set(value As Image)
            ProfileImage129 = value
        End Set
    End Property
    Public Property menu_delete_download_normal As Image
        Get
            Return (ProfileImage130)
        End Get
        Set(value As Image)
            ProfileImage130 = value
        End Set
    End Property
    ''' <summary>
    ''' menu_down, menu_hover and menu_normal are not adjacent. Because names are sorted
    ''' alphabetically, menu_down (131) falls before menu_edit_pop, while menu_hover (140) and
    ''' menu_normal (141) fall after menu_help_hover.
    ''' </summary>
    Public Property menu_down As Image
        Get
            Return (ProfileImage131)
        End Get
        Set(value As Image)
            ProfileImage131 = value
        End Set
    End Property
    Public Property menu_edit_pop_down As Image
        Get
            Return (ProfileImage132)
        End Get
        Set(value As Image)
            ProfileImage132 = value
        End Set
    End Property
    Public Property menu_edit_pop_hover As Image
        Get
            Return (ProfileImage133)
        End Get
        Set(value As Image)
            ProfileImage133 = value
        End Set
    End Property
    Public Property menu_edit_pop_normal As Image
        Get
            Return (ProfileImage134)
        End Get
        Set(value As Image)
            ProfileImage134 = value
        End Set
    End Property
    ''' <summary>
    ''' menu_folder keeps the down, hover, normal order at 135, 136 and 137.
    ''' </summary>
    Public Property menu_folder_down As Image
        Get
            Return (ProfileImage135)
        End Get
        Set(value As Image)
            ProfileImage135 = value
        End Set
    End Property
    Public Property menu_folder_hover As Image
        Get
            Return (ProfileImage136)
        End Get
        Set(value As Image)
            ProfileImage136 = value
        End Set
    End Property
    Public Property menu_folder_normal As Image
        Get
            Return (ProfileImage137)
        End Get
        Set(value As Image)
            ProfileImage137 = value
        End Set
    End Property
    ''' <summary>
    ''' Two-state pairs such as menu_help (138) and menu_help_hover (139) use a bare name for the
    ''' plain image and a _hover suffix, rather than the _normal suffix of the three-state sets.
    ''' menu_preference, menu_refresh and menu_register follow the same bare-plus-hover pattern at
    ''' 145–150.
    ''' </summary>
    Public Property menu_help As Image
        Get
            Return (ProfileImage138)
        End Get
        Set(value As Image)
            ProfileImage138 = value
        End Set
    End Property
    Public Property menu_help_hover As Image
        Get
            Return (ProfileImage139)
        End Get
        Set(value As Image)
            ProfileImage139 = value
        End Set
    End Property
    Public Property menu_hover As Image
        Get
            Return (ProfileImage140)
        End Get
        Set(value As Image)
            ProfileImage140 = value
        End Set
    End Property
    Public Property menu_normal As Image
        Get
            Return (ProfileImage141)
        End Get
        Set(value As Image)
            ProfileImage141 = value
        End Set
    End Property
    ''' <summary>
    ''' menu_play_pop sits at 142–144, between menu_normal and menu_preference in the sort order.
    ''' </summary>
    Public Property menu_play_pop_down As Image
        Get
            Return (ProfileImage142)
        End Get
        Set(value As Image)
            ProfileImage142 = value
        End Set
    End Property
    Public Property menu_play_pop_hover As Image
        Get
            Return (ProfileImage143)
        End Get
        Set(value As Image)
            ProfileImage143 = value
        End Set
    End Property
    Public Property menu_play_pop_normal As Image
        Get
            Return (ProfileImage144)
        End Get
        Set(value As Image)
            ProfileImage144 = value
        End Set
    End Property
    Public Property menu_preference As Image
        Get
            Return (ProfileImage145)
        End Get
        Set(value As Image)
            ProfileImage145 = value
        End Set
    End Property
    Public Property menu_preference_hover As Image
        Get
            Return (ProfileImage146)
        End Get
        Set(value As Image)
            ProfileImage146 = value
        End Set
    End Property
    Public Property menu_refresh As Image
        Get
            Return (ProfileImage147)
        End Get
        Set(value As Image)
            ProfileImage147 = value
        End Set
    End Property
    Public Property menu_refresh_hover As Image
        Get
            Return (ProfileImage148)
        End Get
        Set(value As Image)
            ProfileImage148 = value
        End Set
    End Property
    Public Property menu_register As Image
        Get
            Return (ProfileImage149)
        End Get
        Set(value As Image)
            ProfileImage149 = value
        End Set
    End Property
    Public Property menu_register_hover As Image
        Get
            Return (ProfileImage150)
        End Get
        Set(value As Image)
            ProfileImage150 = value
        End Set
    End Property
    ''' <summary>
    ''' menu_removeselected_pop (151–153) and menu_source (154–156) are the last three-state menu_
    ''' sets before the numbering moves to other prefixes.
    ''' </summary>
    Public Property menu_removeselected_pop_down As Image
        Get
            Return (ProfileImage151)
        End Get
        Set(value As Image)
            ProfileImage151 = value
        End Set
    End Property
    Public Property menu_removeselected_pop_hover As Image
        Get
            Return (ProfileImage152)
        End Get
        Set(value As Image)
            ProfileImage152 = value
        End Set
    End Property
    Public Property menu_removeselected_pop_normal As Image
        Get
            Return (ProfileImage153)
        End Get
        Set(value As Image)
            ProfileImage153 = value
        End Set
    End Property
    Public Property menu_source_down As Image
        Get
            Return (ProfileImage154)
        End Get
        Set(value As Image)
            ProfileImage154 = value
        End Set
    End Property
    Public Property menu_source_hover As Image
        Get
            Return (ProfileImage155)
        End Get
        Set(value As Image)
            ProfileImage155 = value
        End Set
    End Property
    Public Property menu_source_normal As Image
        Get
            Return (ProfileImage156)
        End Get
        Set(value As Image)
            ProfileImage156 = value
        End Set
    End Property
    ''' <summary>
    ''' min_down, min_hover and min_normal at 157–159 have no menu_ prefix but keep the same down,
    ''' hover, normal order.
    ''' </summary>
    Public Property min_down As Image
        Get
            Return (ProfileImage157)
        End Get
        Set(value As Image)
            ProfileImage157 = value
        End Set
    End Property
    Public Property min_hover As Image
        Get
            Return (ProfileImage158)
        End Get
        Set(value As Image)
            ProfileImage158 = value
        End Set
    End Property
    Public Property min_normal As Image
        Get
            Return (ProfileImage159)
        End Get
        Set(value As Image)
            ProfileImage159 = value
        End Set
    End Property
    ''' <summary>
    ''' mirror_down (160) and mirror_right (161) form a pair with unlike suffixes. Only adjacent
    ''' field numbers link them, so assigning one leaves the other unchanged.
    ''' </summary>
    Public Property mirror_down As Image
        Get
            Return (ProfileImage160)
        End Get
        Set(value As Image)
            ProfileImage160 = value
        End Set
    End Property
    Public Property mirror_right As Image
        Get
            Return (ProfileImage161)
        End Get
        Set(value As Image)
            ProfileImage161 = value
        End Set
    End Property
    ''' <summary>
    ''' music_pic and the first three mv_ slots, mv_add_local_music, mv_bg and mv_delete_images
    ''' (162–165), each stand alone with no state variants.
    ''' </summary>
    Public Property music_pic As Image
        Get
            Return (ProfileImage162)
        End Get
        Set(value As Image)
            ProfileImage162 = value
        End Set
    End Property
    Public Property mv_add_local_music As Image
        Get
            Return (ProfileImage163)
        End Get
        Set(value As Image)
            ProfileImage163 = value
        End Set
    End Property
    Public Property mv_bg As Image
        Get
            Return (ProfileImage164)
        End Get
        Set(value As Image)
            ProfileImage164 = value
        End Set
    End Property
    Public Property mv_delete_images As Image
        Get
            Return (ProfileImage165)
        End Get
        Set(value As Image)
            ProfileImage165 = value
        End Set
    End Property
    ''' <summary>
    ''' mv_delete_music (166) and mv_delete_music_hover (167) repeat the bare-plus-hover pattern
    ''' inside the mv_ group.
    ''' </summary>
    Public Property mv_delete_music As Image
        Get
            Return (ProfileImage166)
        End Get
        Set(value As Image)
            ProfileImage166 = value
        End Set
    End Property
    Public Property mv_delete_music_hover As Image
        Get
            Return (ProfileImage167)
        End Get
        Set(value As Image)
            ProfileImage167 = value
        End Set
    End Property
    ''' <summary>
    ''' mv_delete_one_image is the only three-state set in the mv_ group, at 168, 169 and 170 in
    ''' down, hover, normal order.
    ''' </summary>
    Public Property mv_delete_one_image_down As Image
        Get
            Return (ProfileImage168)
        End Get
        Set(value As Image)
            ProfileImage168 = value
        End Set
    End Property
    Public Property mv_delete_one_image_hover As Image
        Get
            Return (ProfileImage169)
        End Get
        Set(value As Image)
            ProfileImage169 = value
        End Set
    End Property
    Public Property mv_delete_one_image_normal As Image
        Get
            Return (ProfileImage170)
        End Get
        Set(value As Image)
            ProfileImage170 = value
        End Set
    End Property
    ''' <summary>
    ''' The mv_effect_ slots start at 171. Within them, each base name precedes its longer variant:
    ''' Central (173) comes before CentralTurn (174), and Crumple (175) before CrumpleClose (176).
    ''' </summary>
    Public Property mv_effect_Accord As Image
        Get
            Return (ProfileImage171)
        End Get
        Set(value As Image)
            ProfileImage171 = value
        End Set
    End Property
    Public Property mv_effect_Bubbles As Image
        Get
            Return (ProfileImage172)
        End Get
        Set(value As Image)
            ProfileImage172 = value
        End Set
    End Property
    Public Property mv_effect_Central As Image
        Get
            Return (ProfileImage173)
        End Get
        Set(value As Image)
            ProfileImage173 = value
        End Set
    End Property
    Public Property mv_effect_CentralTurn As Image
        Get
            Return (ProfileImage174)
        End Get
        Set(value As Image)
            ProfileImage174 = value
        End Set
    End Property
    Public Property mv_effect_Crumple As Image
        Get
            Return (ProfileImage175)
        End Get
        Set(value As Image)
            ProfileImage175 = value
        End Set
    End Property
    Public Property mv_effect_CrumpleClose As Image
        Get
            Return (ProfileImage176)
        End Get
        Set(value As Image)
            ProfileImage176 = value
        End Set
    End Property
    Public Property mv_effect_Disco As Image
        Get
            Return (ProfileImage177)
        End Get
        Set(value As Image)
            ProfileImage177 = value
        End Set
    End Property
    ''' <summary>
    ''' Door (178) before DoorClose (179) and FlipPage (180) before FlipPageDown (181) follow the
    ''' same base-then-variant ordering.
    ''' </summary>
    Public Property mv_effect_Door As Image
        Get
            Return (ProfileImage178)
        End Get
        Set(value As Image)
            ProfileImage178 = value
        End Set
    End Property
    Public Property mv_effect_DoorClose As Image
        Get
            Return (ProfileImage179)
        End Get
        Set(value As Image)
            ProfileImage179 = value
        End Set
    End Property
    Public Property mv_effect_FlipPage As Image
        Get
            Return (ProfileImage180)
        End Get
        Set(value As Image)
            ProfileImage180 = value
        End Set
    End Property
    Public Property mv_effect_FlipPageDown As Image
        Get
            Return (ProfileImage181)
        End Get
        Set(value As Image)
            ProfileImage181 = value
        End Set
    End Property
    Public Property mv_effect_Funnel As Image
        Get
            Return (ProfileImage182)
        End Get
        Set(value As Image)
            ProfileImage182 = value
        End Set
    End Property
    ''' <summary>
    ''' Funnel (182) and FunnelUp (183) close the range. A new property needs its own ProfileImage
    ''' field, because two properties sharing one field would overwrite each other's image.
    ''' </summary>
    Public Property mv_effect_FunnelUp As Image
        Get
            Return (ProfileImage183)
        End Get
        Set(value As Image)
            ProfileImage183 = value
        End Set
    End Property
End Module
End Namespace
