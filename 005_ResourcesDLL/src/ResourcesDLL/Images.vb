' Declares a read-only contract through which the program obtains its pictures, so that callers
' depend on this interface and not on where or how the images are stored. Every member is a
' parameterless ReadOnly property, so a caller can only fetch an image, never replace one through
' this type. Most members come in sets sharing a stem with Normal, Hover and Down suffixes, which
' a caller picks between as the pointer state of a control changes. A few stems have only one or
' two of those suffixes, and some members stand alone.
Namespace ResourcesDLL
''' <summary>
''' An implementing class must supply every property declared here, so adding a member forces a
''' change to each implementer before it compiles again. The contract does not say whether a
''' property returns a fresh object or a shared one, so ownership and disposal of the returned image
''' are left to the implementation.
''' </summary>
Public Interface Images

    ReadOnly Property AboutLogo() As System.Drawing.Image

    ''' <summary>
    ''' AppIcon is the only member typed System.Drawing.Icon, which is the type Form.Icon requires;
    ''' every other member returns System.Drawing.Image.
    ''' </summary>
    ReadOnly Property AppIcon() As System.Drawing.Icon

    ''' <summary>
    ''' The 48, 64 and 96 variants are separate properties, so a caller picks a size by choosing the
    ''' property; nothing here scales an image.
    ''' </summary>
    ReadOnly Property AppLogo48() As System.Drawing.Image

    ReadOnly Property AppLogo64() As System.Drawing.Image

    ReadOnly Property AppLogo96() As System.Drawing.Image

    ''' <summary>
    ''' Within a set, members may be declared in any order, as Close lists Down before Hover while
    ''' Menu lists Hover first; callers and implementers bind by name only.
    ''' </summary>
    ReadOnly Property CloseNormal() As System.Drawing.Image

    ReadOnly Property CloseDown() As System.Drawing.Image

    ReadOnly Property CloseHover() As System.Drawing.Image

    ReadOnly Property MinNormal() As System.Drawing.Image

    ReadOnly Property MinDown() As System.Drawing.Image

    ReadOnly Property MinHover() As System.Drawing.Image

    ReadOnly Property MaxNormal() As System.Drawing.Image

    ReadOnly Property MaxDown() As System.Drawing.Image

    ReadOnly Property MaxHover() As System.Drawing.Image

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so no other member may be named OrigNormal or
    ''' ORIGNORMAL alongside these.
    ''' </summary>
    ReadOnly Property origNormal() As System.Drawing.Image

    ReadOnly Property origDown() As System.Drawing.Image

    ReadOnly Property origHover() As System.Drawing.Image

    ReadOnly Property MenuDown() As System.Drawing.Image

    ReadOnly Property MenuHover() As System.Drawing.Image

    ReadOnly Property MenuNormal() As System.Drawing.Image

    ReadOnly Property MenuBuyDown() As System.Drawing.Image

    ReadOnly Property MenuBuyHover() As System.Drawing.Image

    ReadOnly Property MenuBuyNormal() As System.Drawing.Image

    ReadOnly Property MenuRegisterNormal() As System.Drawing.Image

    ReadOnly Property MenuRegisterHover() As System.Drawing.Image

    ReadOnly Property MenuRegisterDown() As System.Drawing.Image

    ReadOnly Property MenuFeedBackNormal() As System.Drawing.Image

    ReadOnly Property MenuFeedBackHover() As System.Drawing.Image

    ReadOnly Property MenuFeedBackDown() As System.Drawing.Image

    ''' <summary>
    ''' Implementers must match each name exactly as spelled here, including list_play_norma, or the
    ''' class will not satisfy the interface.
    ''' </summary>
    ReadOnly Property list_play_norma() As System.Drawing.Image

    ReadOnly Property list_play_hover() As System.Drawing.Image

    ReadOnly Property list_play_down() As System.Drawing.Image

    ReadOnly Property list_close_normal() As System.Drawing.Image

    ReadOnly Property list_close_hover() As System.Drawing.Image

    ReadOnly Property list_close_down() As System.Drawing.Image

    ReadOnly Property list_input_arrow() As System.Drawing.Image

    ReadOnly Property list_volume() As System.Drawing.Image

    ReadOnly Property list_edit() As System.Drawing.Image

    ''' <summary>
    ''' Crop16_* and crop_* are distinct sets because their names differ by more than letter case.
    ''' </summary>
    ReadOnly Property Crop16_normal() As System.Drawing.Image

    ReadOnly Property Crop16_hover() As System.Drawing.Image

    ReadOnly Property Crop16_down() As System.Drawing.Image

    ''' <summary>
    ''' Only a normal state is declared for effect16, so a control using it has no hover or down
    ''' image from this contract.
    ''' </summary>
    ReadOnly Property effect16_normal() As System.Drawing.Image

    ReadOnly Property cut_normal() As System.Drawing.Image

    ReadOnly Property cut_hover() As System.Drawing.Image

    ReadOnly Property cut_down() As System.Drawing.Image

    ReadOnly Property Effect_normal() As System.Drawing.Image

    ReadOnly Property Effect_hover() As System.Drawing.Image

    ReadOnly Property Effect_down() As System.Drawing.Image

    ''' <summary>
    ''' edit_down is declared apart from edit_normal and edit_hover further down; an implementer
    ''' still needs all three.
    ''' </summary>
    ReadOnly Property edit_down() As System.Drawing.Image

    ReadOnly Property crop_normal() As System.Drawing.Image

    ReadOnly Property crop_hover() As System.Drawing.Image

    ReadOnly Property crop_down() As System.Drawing.Image

    ReadOnly Property rotate_left_normal() As System.Drawing.Image

    ReadOnly Property rotate_left_hover() As System.Drawing.Image

    ReadOnly Property rotate_left_down() As System.Drawing.Image

    ReadOnly Property rotate_right_normal() As System.Drawing.Image

    ReadOnly Property rotate_right_hover() As System.Drawing.Image

    ReadOnly Property rotate_right_down() As System.Drawing.Image

    ReadOnly Property mirror_vertical_normal() As System.Drawing.Image

    ReadOnly Property mirror_vertical_hover() As System.Drawing.Image

    ReadOnly Property mirror_vertical_down() As System.Drawing.Image

    ReadOnly Property mirror_horizontal_normal() As System.Drawing.Image

    ReadOnly Property mirror_horizontal_hover() As System.Drawing.Image

    ReadOnly Property mirror_horizontal_down() As System.Drawing.Image

    ReadOnly Property text_normal() As System.Drawing.Image

    ReadOnly Property text_hover() As System.Drawing.Image

    ReadOnly Property text_down() As System.Drawing.Image

    ReadOnly Property browse2_normal() As System.Drawing.Image

    ReadOnly Property browse2_hover() As System.Drawing.Image

    ReadOnly Property browse2_down() As System.Drawing.Image

    ReadOnly Property img_delete_normal() As System.Drawing.Image

    ReadOnly Property img_delete_hover() As System.Drawing.Image

    ReadOnly Property img_delete_down() As System.Drawing.Image

    ''' <summary>
    ''' These two and the members that follow, up to sound_volume_bg2, are single images or pairs
    ''' rather than full three-state sets.
    ''' </summary>
    ReadOnly Property play_select_right() As System.Drawing.Image

    ReadOnly Property play_select_left() As System.Drawing.Image

    ReadOnly Property adjust_addtime_hover() As System.Drawing.Image

    ReadOnly Property adjust_addtime_normal() As System.Drawing.Image

    ''' <summary>
    ''' arrow_up and arrow_down2 are separate members from the arrow_up_* and arrow_down_* sets and
    ''' from arrow_down near the end, so each needs its own implementation.
    ''' </summary>
    ReadOnly Property arrow_up() As System.Drawing.Image

    ReadOnly Property arrow_down2() As System.Drawing.Image

    ReadOnly Property edit_adjust_delaytime_hover() As System.Drawing.Image

    ReadOnly Property edit_adjust_delaytime_normal() As System.Drawing.Image

    ReadOnly Property sound_volume_bg2() As System.Drawing.Image

    ReadOnly Property arrow_up_normal() As System.Drawing.Image

    ReadOnly Property arrow_up_hover() As System.Drawing.Image

    ReadOnly Property arrow_up_down() As System.Drawing.Image

    ReadOnly Property arrow_down_normal() As System.Drawing.Image

    ReadOnly Property arrow_down_hover() As System.Drawing.Image

    ReadOnly Property arrow_down_down() As System.Drawing.Image

    ReadOnly Property openfolde_normal() As System.Drawing.Image

    ReadOnly Property openfolde_hover() As System.Drawing.Image

    ReadOnly Property openfolde_down() As System.Drawing.Image

    ''' <summary>
    ''' CheckBox and radio each declare a full three-state set.
    ''' </summary>
    ReadOnly Property CheckBoxNormal() As System.Drawing.Image

    ReadOnly Property CheckBoxHover() As System.Drawing.Image

    ReadOnly Property CheckBoxDown() As System.Drawing.Image

    ReadOnly Property radio_normal() As System.Drawing.Image

    ReadOnly Property radio_hover() As System.Drawing.Image

    ReadOnly Property radio_down() As System.Drawing.Image

    ReadOnly Property time_task_arrow_normal() As System.Drawing.Image

    ReadOnly Property time_task_arrow_down() As System.Drawing.Image

    ReadOnly Property time_task_arrow_hover() As System.Drawing.Image

    ''' <summary>
    ''' DropDownArrow has only Hover and Normal, so a pressed state must be drawn from one of those
    ''' or elsewhere.
    ''' </summary>
    ReadOnly Property DropDownArrowHover() As System.Drawing.Image

    ReadOnly Property DropDownArrowNormal() As System.Drawing.Image

    ''' <summary>
    ''' These three edit_effect_control members are separate properties; this contract does not
    ''' define how a caller combines them.
    ''' </summary>
    ReadOnly Property edit_effect_control() As System.Drawing.Image

    ReadOnly Property edit_effect_control_bg() As System.Drawing.Image

    ReadOnly Property edit_effect_control_bar() As System.Drawing.Image

    ''' <summary>
    ''' The pop_ images are single members with no state variants; a caller choosing one per message
    ''' kind must do that mapping itself, as no enumeration or lookup is provided here.
    ''' </summary>
    ReadOnly Property pop_ok() As System.Drawing.Image

    ReadOnly Property pop_question() As System.Drawing.Image

    ReadOnly Property pop_warn() As System.Drawing.Image

    ReadOnly Property pop_error() As System.Drawing.Image

    ReadOnly Property pop_info() As System.Drawing.Image

    ''' <summary>
    ''' play_ProgressBar is a single image, unlike the play_* button sets that follow, which each
    ''' provide Normal, Hover and Down.
    ''' </summary>
    ReadOnly Property play_ProgressBar() As System.Drawing.Image

    ReadOnly Property play_play_normal() As System.Drawing.Image

    ReadOnly Property play_play_hover() As System.Drawing.Image

    ReadOnly Property play_play_down() As System.Drawing.Image

    ReadOnly Property play_pause_normal() As System.Drawing.Image

    ReadOnly Property play_pause_hover() As System.Drawing.Image

    ReadOnly Property play_pause_down() As System.Drawing.Image

    ReadOnly Property play_stop_normal() As System.Drawing.Image

    ReadOnly Property play_stop_hover() As System.Drawing.Image

    ReadOnly Property play_stop_down() As System.Drawing.Image

    ReadOnly Property play_next_normal() As System.Drawing.Image

    ReadOnly Property play_next_hover() As System.Drawing.Image

    ReadOnly Property play_next_down() As System.Drawing.Image

    ReadOnly Property play_pre_normal() As System.Drawing.Image

    ReadOnly Property play_pre_hover() As System.Drawing.Image

    ReadOnly Property play_pre_down() As System.Drawing.Image

    ReadOnly Property play_no_sound_normal() As System.Drawing.Image

    ReadOnly Property play_no_sound_hover() As System.Drawing.Image

    ReadOnly Property play_no_sound_down() As System.Drawing.Image

    ReadOnly Property play_sound_normal() As System.Drawing.Image

    ReadOnly Property play_sound_hover() As System.Drawing.Image

    ReadOnly Property play_sound_down() As System.Drawing.Image

    ReadOnly Property play_max_normal() As System.Drawing.Image

    ReadOnly Property play_max_hover() As System.Drawing.Image

    ReadOnly Property play_max_down() As System.Drawing.Image

    ReadOnly Property play_min_normal() As System.Drawing.Image

    ReadOnly Property play_min_hover() As System.Drawing.Image

    ReadOnly Property play_min_down() As System.Drawing.Image

    ReadOnly Property screenshot_normal() As System.Drawing.Image

    ReadOnly Property screenshot_hover() As System.Drawing.Image

    ReadOnly Property screenshot_down() As System.Drawing.Image

    ''' <summary>
    ''' music_pic is a standalone image with no state variants.
    ''' </summary>
    ReadOnly Property music_pic() As System.Drawing.Image

    ReadOnly Property time_task_normal() As System.Drawing.Image

    ReadOnly Property time_task_hover() As System.Drawing.Image

    ReadOnly Property time_task_down() As System.Drawing.Image

    ''' <summary>
    ''' Add has only Normal and Hover, with no Down member.
    ''' </summary>
    ReadOnly Property Add_normal() As System.Drawing.Image

    ReadOnly Property Add_hover() As System.Drawing.Image

    ''' <summary>
    ''' edit_normal and edit_hover complete the edit set whose Down member appears earlier.
    ''' </summary>
    ReadOnly Property edit_normal() As System.Drawing.Image

    ReadOnly Property edit_hover() As System.Drawing.Image

    ''' <summary>
    ''' Browse and Profile each declare a full three-state set, as does the arrow_ set that follows.
    ''' </summary>
    ReadOnly Property Browse_normal() As System.Drawing.Image

    ReadOnly Property Browse_hover() As System.Drawing.Image

    ReadOnly Property Browse_down() As System.Drawing.Image

    ReadOnly Property Profile_normal() As System.Drawing.Image

    ReadOnly Property Profile_hover() As System.Drawing.Image

    ReadOnly Property Profile_down() As System.Drawing.Image

    ReadOnly Property arrow_normal() As System.Drawing.Image

    ReadOnly Property arrow_hover() As System.Drawing.Image

    ReadOnly Property arrow_down() As System.Drawing.Image

    ''' <summary>
    ''' setting_logo and the pop_ members after it are single images; these pop_ members extend the
    ''' earlier group but sit apart from it in declaration order.
    ''' </summary>
    ReadOnly Property setting_logo() As System.Drawing.Image

    ReadOnly Property pop_trial() As System.Drawing.Image

    ReadOnly Property pop_registered() As System.Drawing.Image

    ReadOnly Property pop_right() As System.Drawing.Image

    ReadOnly Property pop_invalid() As System.Drawing.Image

    ReadOnly Property pop_award() As System.Drawing.Image

    ''' <summary>
    ''' The four Task members have no state variants; each is a single image.
    ''' </summary>
    ReadOnly Property TaskLock() As System.Drawing.Image

    ReadOnly Property TaskQuit() As System.Drawing.Image

    ReadOnly Property TaskShutdown() As System.Drawing.Image

    ReadOnly Property TaskSleep() As System.Drawing.Image


End Interface


End Namespace
