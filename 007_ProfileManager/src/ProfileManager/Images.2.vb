' Gives sixty-one images readable names by wrapping the backing members ProfileImage001 through
' ProfileImage061 in read-write Image properties of one module. Each getter returns its backing
' member as it stands, and each setter writes the value straight into it, with no checks,
' conversion or caching. A property and its backing member are therefore two views of one shared
' module-level slot. The numbers follow the alphabetical order of the property names, and no
' number is used twice. Because a Module's members are shared, any value assigned through a
' property is what every later read anywhere in the program sees.
Namespace ProfileManager
Partial Public Module Images
#Region "Icon Sources"
    ''' <summary>
    ''' This is the first of the triads named by suffix. Here _down, _hover and _normal map to 001,
    ''' 002 and 003 in that order, which is both alphabetical order and numeric order.
    ''' </summary>
    Public Property add_down As Image
        Get
            Return ProfileImage001
        End Get
        Set(value As Image)
            ProfileImage001 = value
        End Set
    End Property

    ''' <summary>
    ''' Reading returns whatever ProfileImage002 last held, whether it was written through this
    ''' setter or by assigning the backing member directly. The property adds no default of its own.
    ''' </summary>
    Public Property add_hover As Image
        Get
            Return ProfileImage002
        End Get
        Set(value As Image)
            ProfileImage002 = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning replaces only the reference held in ProfileImage003. Nothing here disposes the
    ''' image it displaces, so that image's lifetime stays with the code that created it.
    ''' </summary>
    Public Property add_normal As Image
        Get
            Return ProfileImage003
        End Get
        Set(value As Image)
            ProfileImage003 = value
        End Set
    End Property

    ''' <summary>
    ''' The arrow names have suffixes down, single and up rather than a down/hover/normal triad.
    ''' They still take the consecutive numbers 004 to 006, because the numbering follows the order
    ''' of the names, not their meaning.
    ''' </summary>
    Public Property arrow_down As Image
        Get
            Return ProfileImage004
        End Get
        Set(value As Image)
            ProfileImage004 = value
        End Set
    End Property

    Public Property arrow_single As Image
        Get
            Return ProfileImage005
        End Get
        Set(value As Image)
            ProfileImage005 = value
        End Set
    End Property

    Public Property arrow_up As Image
        Get
            Return ProfileImage006
        End Get
        Set(value As Image)
            ProfileImage006 = value
        End Set
    End Property

    ''' <summary>
    ''' Cart, check, clear_list and close each repeat the down, hover, normal triad, so their
    ''' starting numbers step by three: 007, 010, 013 and 016.
    ''' </summary>
    Public Property cart_down As Image
        Get
            Return ProfileImage007
        End Get
        Set(value As Image)
            ProfileImage007 = value
        End Set
    End Property

    Public Property cart_hover As Image
        Get
            Return ProfileImage008
        End Get
        Set(value As Image)
            ProfileImage008 = value
        End Set
    End Property

    Public Property cart_normal As Image
        Get
            Return ProfileImage009
        End Get
        Set(value As Image)
            ProfileImage009 = value
        End Set
    End Property

    Public Property check_down As Image
        Get
            Return ProfileImage010
        End Get
        Set(value As Image)
            ProfileImage010 = value
        End Set
    End Property

    Public Property check_hover As Image
        Get
            Return ProfileImage011
        End Get
        Set(value As Image)
            ProfileImage011 = value
        End Set
    End Property

    Public Property check_normal As Image
        Get
            Return ProfileImage012
        End Get
        Set(value As Image)
            ProfileImage012 = value
        End Set
    End Property

    ''' <summary>
    ''' The link between a name and its number lives only in these two accessor bodies. Renaming
    ''' clear_list_down would leave it reading and writing ProfileImage013.
    ''' </summary>
    Public Property clear_list_down As Image
        Get
            Return ProfileImage013
        End Get
        Set(value As Image)
            ProfileImage013 = value
        End Set
    End Property

    Public Property clear_list_hover As Image
        Get
            Return ProfileImage014
        End Get
        Set(value As Image)
            ProfileImage014 = value
        End Set
    End Property

    Public Property clear_list_normal As Image
        Get
            Return ProfileImage015
        End Get
        Set(value As Image)
            ProfileImage015 = value
        End Set
    End Property

    Public Property close_down As Image
        Get
            Return ProfileImage016
        End Get
        Set(value As Image)
            ProfileImage016 = value
        End Set
    End Property

    Public Property close_hover As Image
        Get
            Return ProfileImage017
        End Get
        Set(value As Image)
            ProfileImage017 = value
        End Set
    End Property

    Public Property close_normal As Image
        Get
            Return ProfileImage018
        End Get
        Set(value As Image)
            ProfileImage018 = value
        End Set
    End Property

    ''' <summary>
    ''' This name has no suffix variants, so it takes the single number 019 and ends the run of
    ''' triads.
    ''' </summary>
    Public Property control_video_bar As Image
        Get
            Return ProfileImage019
        End Get
        Set(value As Image)
            ProfileImage019 = value
        End Set
    End Property

    ''' <summary>
    ''' The download_ names span 020 to 030, eleven members, in alphabetical order. For example,
    ''' download_icon at 022 sits between download_error at 021 and download_initial at 023.
    ''' </summary>
    Public Property download_downloading As Image
        Get
            Return ProfileImage020
        End Get
        Set(value As Image)
            ProfileImage020 = value
        End Set
    End Property

    Public Property download_error As Image
        Get
            Return ProfileImage021
        End Get
        Set(value As Image)
            ProfileImage021 = value
        End Set
    End Property

    Public Property download_icon As Image
        Get
            Return ProfileImage022
        End Get
        Set(value As Image)
            ProfileImage022 = value
        End Set
    End Property

    Public Property download_initial As Image
        Get
            Return ProfileImage023
        End Get
        Set(value As Image)
            ProfileImage023 = value
        End Set
    End Property

    Public Property download_ok As Image
        Get
            Return ProfileImage024
        End Get
        Set(value As Image)
            ProfileImage024 = value
        End Set
    End Property

    Public Property download_paste As Image
        Get
            Return ProfileImage025
        End Get
        Set(value As Image)
            ProfileImage025 = value
        End Set
    End Property

    ''' <summary>
    ''' A _hover variant sorts directly after its base name, so download_paste is 025 and
    ''' download_paste_hover is 026. The same rule gives download_radar 027 and download_radar_hover
    ''' 028.
    ''' </summary>
    Public Property download_paste_hover As Image
        Get
            Return ProfileImage026
        End Get
        Set(value As Image)
            ProfileImage026 = value
        End Set
    End Property

    Public Property download_radar As Image
        Get
            Return ProfileImage027
        End Get
        Set(value As Image)
            ProfileImage027 = value
        End Set
    End Property

    Public Property download_radar_hover As Image
        Get
            Return ProfileImage028
        End Get
        Set(value As Image)
            ProfileImage028 = value
        End Set
    End Property

    Public Property download_stop As Image
        Get
            Return ProfileImage029
        End Get
        Set(value As Image)
            ProfileImage029 = value
        End Set
    End Property

    Public Property download_waiting As Image
        Get
            Return ProfileImage030
        End Get
        Set(value As Image)
            ProfileImage030 = value
        End Set
    End Property

    ''' <summary>
    ''' In the edit_add set the base name comes first at 031, followed by its _down variant at 032
    ''' and its _hover variant at 033.
    ''' </summary>
    Public Property edit_add As Image
        Get
            Return ProfileImage031
        End Get
        Set(value As Image)
            ProfileImage031 = value
        End Set
    End Property

    Public Property edit_add_down As Image
        Get
            Return ProfileImage032
        End Get
        Set(value As Image)
            ProfileImage032 = value
        End Set
    End Property

    Public Property edit_add_hover As Image
        Get
            Return ProfileImage033
        End Get
        Set(value As Image)
            ProfileImage033 = value
        End Set
    End Property

    ''' <summary>
    ''' edit_adjust and its five variants occupy 034 to 039. The addtime and delaytime names each
    ''' come as a hover and normal pair, and a _disable name closes the set at 039.
    ''' </summary>
    Public Property edit_adjust As Image
        Get
            Return ProfileImage034
        End Get
        Set(value As Image)
            ProfileImage034 = value
        End Set
    End Property

    Public Property edit_adjust_addtime_hover As Image
        Get
            Return ProfileImage035
        End Get
        Set(value As Image)
            ProfileImage035 = value
        End Set
    End Property

    Public Property edit_adjust_addtime_normal As Image
        Get
            Return ProfileImage036
        End Get
        Set(value As Image)
            ProfileImage036 = value
        End Set
    End Property

    Public Property edit_adjust_delaytime_hover As Image
        Get
            Return ProfileImage037
        End Get
        Set(value As Image)
            ProfileImage037 = value
        End Set
    End Property

    Public Property edit_adjust_delaytime_normal As Image
        Get
            Return ProfileImage038
        End Get
        Set(value As Image)
            ProfileImage038 = value
        End Set
    End Property

    Public Property edit_adjust_disable As Image
        Get
            Return ProfileImage039
        End Get
        Set(value As Image)
            ProfileImage039 = value
        End Set
    End Property

    Public Property edit_crop As Image
        Get
            Return ProfileImage040
        End Get
        Set(value As Image)
            ProfileImage040 = value
        End Set
    End Property

    Public Property edit_crop_down As Image
        Get
            Return ProfileImage041
        End Get
        Set(value As Image)
            ProfileImage041 = value
        End Set
    End Property

    Public Property edit_crop_hover As Image
        Get
            Return ProfileImage042
        End Get
        Set(value As Image)
            ProfileImage042 = value
        End Set
    End Property

    ''' <summary>
    ''' edit_down at 043 is separated from edit_hover at 049 and edit_normal at 050. This happens
    ''' because the edit_effect names fall between them alphabetically.
    ''' </summary>
    Public Property edit_down As Image
        Get
            Return ProfileImage043
        End Get
        Set(value As Image)
            ProfileImage043 = value
        End Set
    End Property

    Public Property edit_effect As Image
        Get
            Return ProfileImage044
        End Get
        Set(value As Image)
            ProfileImage044 = value
        End Set
    End Property

    ''' <summary>
    ''' The three edit_effect_control names at 045 to 047 differ by the suffixes control,
    ''' control_bar and control_bg rather than by state suffixes.
    ''' </summary>
    Public Property edit_effect_control As Image
        Get
            Return ProfileImage045
        End Get
        Set(value As Image)
            ProfileImage045 = value
        End Set
    End Property

    Public Property edit_effect_control_bar As Image
        Get
            Return ProfileImage046
        End Get
        Set(value As Image)
            ProfileImage046 = value
        End Set
    End Property

    Public Property edit_effect_control_bg As Image
        Get
            Return ProfileImage047
        End Get
        Set(value As Image)
            ProfileImage047 = value
        End Set
    End Property

    Public Property edit_effect_disable As Image
        Get
            Return ProfileImage048
        End Get
        Set(value As Image)
            ProfileImage048 = value
        End Set
    End Property

    Public Property edit_hover As Image
        Get
            Return ProfileImage049
        End Get
        Set(value As Image)
            ProfileImage049 = value
        End Set
    End Property

    Public Property edit_normal As Image
        Get
            Return ProfileImage050
        End Get
        Set(value As Image)
            ProfileImage050 = value
        End Set
    End Property

    Public Property edit_play_bar_bg As Image
        Get
            Return ProfileImage051
        End Get
        Set(value As Image)
            ProfileImage051 = value
        End Set
    End Property

    Public Property edit_play_control As Image
        Get
            Return ProfileImage052
        End Get
        Set(value As Image)
            ProfileImage052 = value
        End Set
    End Property

    ''' <summary>
    ''' The edit_play_next_file set has four members: base 053, _disable 054, _down 055 and _hover
    ''' 056. The edit_play_next_video set at 057 to 059 has three, with no _disable name.
    ''' </summary>
    Public Property edit_play_next_file As Image
        Get
            Return ProfileImage053
        End Get
        Set(value As Image)
            ProfileImage053 = value
        End Set
    End Property

    Public Property edit_play_next_file_disable As Image
        Get
            Return ProfileImage054
        End Get
        Set(value As Image)
            ProfileImage054 = value
        End Set
    End Property

    Public Property edit_play_next_file_down As Image
        Get
            Return ProfileImage055
        End Get
        Set(value As Image)
            ProfileImage055 = value
        End Set
    End Property

    Public Property edit_play_next_file_hover As Image
        Get
            Return ProfileImage056
        End Get
        Set(value As Image)
            ProfileImage056 = value
        End Set
    End Property

    Public Property edit_play_next_video As Image
        Get
            Return ProfileImage057
        End Get
        Set(value As Image)
            ProfileImage057 = value
        End Set
    End Property

    Public Property edit_play_next_video_down As Image
        Get
            Return ProfileImage058
        End Get
        Set(value As Image)
            ProfileImage058 = value
        End Set
    End Property

    Public Property edit_play_next_video_hover As Image
        Get
            Return ProfileImage059
        End Get
        Set(value As Image)
            ProfileImage059 = value
        End Set
    End Property

    ''' <summary>
    ''' edit_play_pre_file starts at 060, and its _disable variant follows at 061. Both sort after
    ''' every edit_play_next name.
    ''' </summary>
    Public Property edit_play_pre_file As Image
        Get
            Return ProfileImage060
        End Get
        Set(value As Image)
            ProfileImage060 = value
        End Set
    End Property

    Public Property edit_play_pre_file_disable As Image
        Get
            Return ProfileImage061
        End Get
        Set(value As Image)
            ProfileImage061 = value
        End Set
    End Property
#End Region
End Module
End Namespace
