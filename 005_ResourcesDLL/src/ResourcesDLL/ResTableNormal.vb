' Implements the Images interface as a fixed table of UI pictures, where each read-only property
' either returns a resource compiled into this assembly through My.Resources or returns Nothing.
' The class has no fields, no constructor logic and no shared state, so instances are
' interchangeable and members can be read in any order, any number of times. Code holding an
' Images reference gets these pictures without touching My.Resources itself, which keeps every
' resource name confined to this one file. Eleven members return Nothing; every other member
' returns a resource.
Imports System.Drawing

Namespace ResourcesDLL
''' <summary>
''' Every member is a read-only getter that reads My.Resources on each access, and the class caches
''' nothing. Adding a picture therefore takes three steps: a member on Images, a resource in this
''' project, and a getter here. If a member added to Images has no getter here, the class stops
''' compiling against the interface.
''' </summary>
Public Class ResTableNormal
    Implements Images

    ''' <summary>
    ''' Returns Nothing rather than a resource, so any caller that reads AboutLogo through this
    ''' implementation must handle a missing picture before drawing or assigning it.
    ''' </summary>
    Public ReadOnly Property AboutLogo As Image Implements Images.AboutLogo
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' This is the only member typed as Icon rather than Image. It also returns Nothing, so a
    ''' caller that builds a window icon from it must supply its own fallback or skip the
    ''' assignment.
    ''' </summary>
    Public ReadOnly Property AppIcon As Icon Implements Images.AppIcon
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The AppLogo48, AppLogo96 and AppLogo64 members each read the resource of the identical name.
    ''' The numeric suffix is part of that name, and no scaling happens here, so a caller wanting
    ''' another size must pick one of these three or resize the returned picture itself.
    ''' </summary>
    Public ReadOnly Property AppLogo48 As Image Implements Images.AppLogo48
        Get
            Return My.Resources.AppLogo48
        End Get
    End Property
    Public ReadOnly Property AppLogo96 As Image Implements Images.AppLogo96
        Get
            Return My.Resources.AppLogo96
        End Get
    End Property
    Public ReadOnly Property AppLogo64 As Image Implements Images.AppLogo64
        Get
            Return My.Resources.AppLogo64
        End Get
    End Property

    Public ReadOnly Property CloseDown As Image Implements Images.CloseDown
        Get
            Return My.Resources.CloseDown
        End Get
    End Property


    Public ReadOnly Property CloseHover As Image Implements Images.CloseHover
        Get
            Return My.Resources.CloseDown
        End Get
    End Property


    Public ReadOnly Property CloseNormal As Image Implements Images.CloseNormal
        Get
            Return My.Resources.CloseNormal
        End Get
    End Property
    ''' <summary>
    ''' MaxDown, MaxHover and MaxNormal read identically named resources. My.Resources members are
    ''' generated from the resource file, so renaming an entry there breaks these getters at compile
    ''' time, not at run time.
    ''' </summary>
    Public ReadOnly Property MaxDown As Image Implements Images.MaxDown
        Get
            Return My.Resources.MaxDown
        End Get
    End Property

    Public ReadOnly Property MaxHover As Image Implements Images.MaxHover
        Get
            Return My.Resources.MaxHover
        End Get
    End Property

    Public ReadOnly Property MaxNormal As Image Implements Images.MaxNormal
        Get
            Return My.Resources.MaxNormal
        End Get
    End Property

    ''' <summary>
    ''' The whole MenuBuy set of Down, Hover and Normal returns Nothing. In this table, no state of
    ''' that item has a picture, and a caller must not assume a non-Nothing value for any of the
    ''' three.
    ''' </summary>
    Public ReadOnly Property MenuBuyDown As Image Implements Images.MenuBuyDown
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MenuBuyHover As Image Implements Images.MenuBuyHover
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MenuBuyNormal As Image Implements Images.MenuBuyNormal
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Unlike the MenuBuy, MenuFeedBack and MenuRegister sets around it, the plain Menu set of
    ''' Down, Hover and Normal is backed by real resources.
    ''' </summary>
    Public ReadOnly Property MenuDown As Image Implements Images.MenuDown
        Get
            Return My.Resources.MenuDown
        End Get
    End Property

    Public ReadOnly Property MenuHover As Image Implements Images.MenuHover
        Get
            Return My.Resources.MenuHover
        End Get
    End Property

    Public ReadOnly Property MenuNormal As Image Implements Images.MenuNormal
        Get
            Return My.Resources.MenuNormal
        End Get
    End Property

    ''' <summary>
    ''' All three MenuFeedBack members return Nothing, the same as MenuBuy, so the same Nothing
    ''' check applies to each of them.
    ''' </summary>
    Public ReadOnly Property MenuFeedBackDown As Image Implements Images.MenuFeedBackDown
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MenuFeedBackHover As Image Implements Images.MenuFeedBackHover
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MenuFeedBackNormal As Image Implements Images.MenuFeedBackNormal
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The MenuRegister set also returns Nothing for every state. Together with AboutLogo, AppIcon,
    ''' MenuBuy and MenuFeedBack, this brings the number of members returning Nothing to eleven.
    ''' </summary>
    Public ReadOnly Property MenuRegisterDown As Image Implements Images.MenuRegisterDown
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MenuRegisterHover As Image Implements Images.MenuRegisterHover
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property MenuRegisterNormal As Image Implements Images.MenuRegisterNormal
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' MinDown, MinHover and MinNormal follow the same one-to-one mapping as the Max set. They are
    ''' separate from the play_min members further down, which read different resources.
    ''' </summary>
    Public ReadOnly Property MinDown As Image Implements Images.MinDown
        Get
            Return My.Resources.MinDown
        End Get
    End Property

    Public ReadOnly Property MinHover As Image Implements Images.MinHover
        Get
            Return My.Resources.MinHover
        End Get
    End Property

    Public ReadOnly Property MinNormal As Image Implements Images.MinNormal
        Get
            Return My.Resources.MinNormal
        End Get
    End Property


    ''' <summary>
    ''' The property names in the orig set drop the underscore that the resource names carry; for
    ''' example, origDown reads orig_down. Searching the resource file for the property name will
    ''' not find the entry.
    ''' </summary>
    Public ReadOnly Property origDown As Image Implements Images.origDown
        Get
            Return My.Resources.orig_down
        End Get
    End Property

    Public ReadOnly Property origHover As Image Implements Images.origHover
        Get
            Return My.Resources.orig_hover
        End Get
    End Property

    Public ReadOnly Property origNormal As Image Implements Images.origNormal
        Get
            Return My.Resources.orig_normal
        End Get
    End Property


    ''' <summary>
    ''' The browse2 members are distinct from the Browse members further down, and each pair reads a
    ''' different resource. Here the property names match the resource names exactly.
    ''' </summary>
    Public ReadOnly Property browse2_normal As Image Implements Images.browse2_normal
        Get
            Return My.Resources.browse2_normal
        End Get
    End Property
    Public ReadOnly Property browse2_hover As Image Implements Images.browse2_hover
        Get
            Return My.Resources.browse2_hover
        End Get
    End Property
    Public ReadOnly Property browse2_down As Image Implements Images.browse2_down
        Get
            Return My.Resources.browse2_down
        End Get
    End Property
    ''' <summary>
    ''' The img_delete set reads resources whose names match the property names letter for letter.
    ''' </summary>
    Public ReadOnly Property img_delete_normal As Image Implements Images.img_delete_normal
        Get
            Return My.Resources.img_delete_normal
        End Get
    End Property
    Public ReadOnly Property img_delete_hover As Image Implements Images.img_delete_hover
        Get
            Return My.Resources.img_delete_hover
        End Get
    End Property
    Public ReadOnly Property img_delete_down As Image Implements Images.img_delete_down
        Get
            Return My.Resources.img_delete_down
        End Get
    End Property
    ''' <summary>
    ''' The property and the resource share the name list_play_norma, which is spelled differently
    ''' from its list_play_hover and list_play_down siblings. Both sides must be renamed together or
    ''' the getter no longer compiles.
    ''' </summary>
    Public ReadOnly Property list_play_norma As Image Implements Images.list_play_norma
        Get
            Return My.Resources.list_play_norma
        End Get
    End Property
    Public ReadOnly Property list_play_hover As Image Implements Images.list_play_hover
        Get
            Return My.Resources.list_play_hover
        End Get
    End Property
    Public ReadOnly Property list_play_down As Image Implements Images.list_play_down
        Get
            Return My.Resources.list_play_down
        End Get
    End Property
    ''' <summary>
    ''' The list_close set mirrors the list_play set, with one resource per state.
    ''' </summary>
    Public ReadOnly Property list_close_normal As Image Implements Images.list_close_normal
        Get
            Return My.Resources.list_close_normal
        End Get
    End Property
    Public ReadOnly Property list_close_hover As Image Implements Images.list_close_hover
        Get
            Return My.Resources.list_close_hover
        End Get
    End Property
    Public ReadOnly Property list_close_down As Image Implements Images.list_close_down
        Get
            Return My.Resources.list_close_down
        End Get
    End Property
    ''' <summary>
    ''' list_edit, effect16_normal, list_input_arrow and list_volume have no Hover or Down
    ''' counterparts in this table, so a caller can show only the single picture each one returns.
    ''' </summary>
    Public ReadOnly Property list_edit As Image Implements Images.list_edit
        Get
            Return My.Resources.list_edit
        End Get
    End Property
    ''' <summary>
    ''' The property is spelled Crop16 while the resource member is crop16. Visual Basic resolves
    ''' identifiers without regard to case, so both spellings name the same generated My.Resources
    ''' property.
    ''' </summary>
    Public ReadOnly Property Crop16_normal As Image Implements Images.Crop16_normal
        Get
            Return My.Resources.crop16_normal
        End Get
    End Property
    Public ReadOnly Property Crop16_hover As Image Implements Images.Crop16_hover
        Get
            Return My.Resources.crop16_hover
        End Get
    End Property
    Public ReadOnly Property Crop16_down As Image Implements Images.Crop16_down
        Get
            Return My.Resources.crop16_down
        End Get
    End Property
    Public ReadOnly Property effect16_normal As Image Implements Images.effect16_normal
        Get
            Return My.Resources.effect16_normal
        End Get
    End Property
    Public ReadOnly Property list_input_arrow As Image Implements Images.list_input_arrow
        Get
            Return My.Resources.list_input_arrow
        End Get
    End Property
    Public ReadOnly Property list_volume As Image Implements Images.list_volume
        Get
            Return My.Resources.list_volume
        End Get
    End Property

    ''' <summary>
    ''' The cut set reads cut_normal, cut_hover and cut_down, with names matching on both sides.
    ''' </summary>
    Public ReadOnly Property cut_normal As Image Implements Images.cut_normal
        Get
            Return My.Resources.cut_normal
        End Get
    End Property
    Public ReadOnly Property cut_hover As Image Implements Images.cut_hover
        Get
            Return My.Resources.cut_hover
        End Get
    End Property
    Public ReadOnly Property cut_down As Image Implements Images.cut_down
        Get
            Return My.Resources.cut_down
        End Get
    End Property
    ''' <summary>
    ''' The Effect set reads resources separate from effect16_normal above, even though the names
    ''' overlap.
    ''' </summary>
    Public ReadOnly Property Effect_normal As Image Implements Images.Effect_normal
        Get
            Return My.Resources.Effect_normal
        End Get
    End Property
    Public ReadOnly Property Effect_hover As Image Implements Images.Effect_hover
        Get
            Return My.Resources.Effect_hover
        End Get
    End Property
    Public ReadOnly Property Effect_down As Image Implements Images.Effect_down
        Get
            Return My.Resources.Effect_down
        End Get
    End Property

    ''' <summary>
    ''' edit_down belongs by name with edit_normal and edit_hover, which appear much further down
    ''' and read resources spelled Edit_normal and Edit_hover. The differing case still resolves,
    ''' because Visual Basic identifiers are case-insensitive.
    ''' </summary>
    Public ReadOnly Property edit_down As Image Implements Images.edit_down
        Get
            Return My.Resources.edit_down
        End Get
    End Property
    ''' <summary>
    ''' The crop set reads crop_normal, crop_hover and crop_down, which are resources separate from
    ''' the crop16 ones behind the Crop16 members.
    ''' </summary>
    Public ReadOnly Property crop_normal As Image Implements Images.crop_normal
        Get
            Return My.Resources.crop_normal
        End Get
    End Property
    Public ReadOnly Property crop_hover As Image Implements Images.crop_hover
        Get
            Return My.Resources.crop_hover
        End Get
    End Property
    Public ReadOnly Property crop_down As Image Implements Images.crop_down
        Get
            Return My.Resources.crop_down
        End Get
    End Property
    ''' <summary>
    ''' The name openfolde is used unchanged on both the property side and the resource side for all
    ''' three states.
    ''' </summary>
    Public ReadOnly Property openfolde_normal As Image Implements Images.openfolde_normal
        Get
            Return My.Resources.openfolde_normal
        End Get
    End Property
    Public ReadOnly Property openfolde_hover As Image Implements Images.openfolde_hover
        Get
            Return My.Resources.openfolde_hover
        End Get
    End Property
    Public ReadOnly Property openfolde_down As Image Implements Images.openfolde_down
        Get
            Return My.Resources.openfolde_down
        End Get
    End Property
    ''' <summary>
    ''' Each pop member is a single picture with no state variants. pop_trial, pop_registered,
    ''' pop_right, pop_invalid and pop_award further down extend the same group.
    ''' </summary>
    Public ReadOnly Property pop_ok As Image Implements Images.pop_ok
        Get
            Return My.Resources.pop_ok
        End Get
    End Property
    Public ReadOnly Property pop_question As Image Implements Images.pop_question
        Get
            Return My.Resources.pop_question
        End Get
    End Property
    Public ReadOnly Property pop_warn As Image Implements Images.pop_warn
        Get
            Return My.Resources.pop_warn
        End Get
    End Property
    Public ReadOnly Property pop_error As Image Implements Images.pop_error
        Get
            Return My.Resources.pop_error
        End Get
    End Property
    Public ReadOnly Property pop_info As Image Implements Images.pop_info
        Get
            Return My.Resources.pop_info
        End Get
    End Property
    ''' <summary>
    ''' The radio set supplies one resource each for the normal, hover and down names.
    ''' </summary>
    Public ReadOnly Property radio_normal As Image Implements Images.radio_normal
        Get
            Return My.Resources.radio_normal
        End Get
    End Property
    Public ReadOnly Property radio_hover As Image Implements Images.radio_hover
        Get
            Return My.Resources.radio_hover
        End Get
    End Property
    Public ReadOnly Property radio_down As Image Implements Images.radio_down
        Get
            Return My.Resources.radio_down
        End Get
    End Property
    ''' <summary>
    ''' The time_task_arrow members are declared in the order normal, down, hover. Declaration order
    ''' does not matter to the interface mapping, because each Implements clause binds by member
    ''' name.
    ''' </summary>
    Public ReadOnly Property time_task_arrow_normal As Image Implements Images.time_task_arrow_normal
        Get
            Return My.Resources.time_task_arrow_normal
        End Get
    End Property
    Public ReadOnly Property time_task_arrow_down As Image Implements Images.time_task_arrow_down
        Get
            Return My.Resources.time_task_arrow_down
        End Get
    End Property
    Public ReadOnly Property time_task_arrow_hover As Image Implements Images.time_task_arrow_hover
        Get
            Return My.Resources.time_task_arrow_hover
        End Get
    End Property

    ''' <summary>
    ''' The DropDownArrow set has only Hover and Normal members here, with no Down member.
    ''' </summary>
    Public ReadOnly Property DropDownArrowHover As Image Implements Images.DropDownArrowHover
        Get
            Return My.Resources.DropDownArrowHover
        End Get
    End Property

    Public ReadOnly Property DropDownArrowNormal As Image Implements Images.DropDownArrowNormal
        Get
            Return My.Resources.DropDownArrowNormal
        End Get
    End Property
    ''' <summary>
    ''' edit_effect_control, edit_effect_control_bg and edit_effect_control_bar are three separate
    ''' resources named by part rather than by state.
    ''' </summary>
    Public ReadOnly Property edit_effect_control As Image Implements Images.edit_effect_control
        Get
            Return My.Resources.edit_effect_control
        End Get
    End Property
    Public ReadOnly Property edit_effect_control_bg As Image Implements Images.edit_effect_control_bg
        Get
            Return My.Resources.edit_effect_control_bg
        End Get
    End Property
    Public ReadOnly Property edit_effect_control_bar As Image Implements Images.edit_effect_control_bar
        Get
            Return My.Resources.edit_effect_control_bar
        End Get
    End Property
    ''' <summary>
    ''' The CheckBox set of Normal, Hover and Down reads identically named resources.
    ''' </summary>
    Public ReadOnly Property CheckBoxNormal As Image Implements Images.CheckBoxNormal
        Get
            Return My.Resources.CheckBoxNormal
        End Get
    End Property

    Public ReadOnly Property CheckBoxHover As Image Implements Images.CheckBoxHover
        Get
            Return My.Resources.CheckBoxHover
        End Get
    End Property

    Public ReadOnly Property CheckBoxDown As Image Implements Images.CheckBoxDown
        Get
            Return My.Resources.CheckBoxDown
        End Get
    End Property
    ''' <summary>
    ''' arrow_up_down is the Down state of the arrow_up set. Further down, arrow_up on its own is a
    ''' separate single resource.
    ''' </summary>
    Public ReadOnly Property arrow_up_normal As Image Implements Images.arrow_up_normal
        Get
            Return My.Resources.arrow_up_normal
        End Get
    End Property
    Public ReadOnly Property arrow_up_hover As Image Implements Images.arrow_up_hover
        Get
            Return My.Resources.arrow_up_hover
        End Get
    End Property
    Public ReadOnly Property arrow_up_down As Image Implements Images.arrow_up_down
        Get
            Return My.Resources.arrow_up_down
        End Get
    End Property
    ''' <summary>
    ''' arrow_down_down is the Down state of the arrow_down set, while the plain arrow_down member
    ''' further down is the Down state of the arrow set. arrow_down2 is a third resource, so these
    ''' similar names read different pictures.
    ''' </summary>
    Public ReadOnly Property arrow_down_normal As Image Implements Images.arrow_down_normal
        Get
            Return My.Resources.arrow_down_normal
        End Get
    End Property
    Public ReadOnly Property arrow_down_hover As Image Implements Images.arrow_down_hover
        Get
            Return My.Resources.arrow_down_hover
        End Get
    End Property
    Public ReadOnly Property arrow_down_down As Image Implements Images.arrow_down_down
        Get
            Return My.Resources.arrow_down_down
        End Get
    End Property
    ''' <summary>
    ''' The text set follows the usual pattern of one resource per state name.
    ''' </summary>
    Public ReadOnly Property text_normal As Image Implements Images.text_normal
        Get
            Return My.Resources.text_normal
        End Get
    End Property
    Public ReadOnly Property text_hover As Image Implements Images.text_hover
        Get
            Return My.Resources.text_hover
        End Get
    End Property
    Public ReadOnly Property text_down As Image Implements Images.text_down
        Get
            Return My.Resources.text_down
        End Get
    End Property
    ''' <summary>
    ''' The rotate_left and rotate_right sets each have normal, hover and down members, read from
    ''' resources with identical names.
    ''' </summary>
    Public ReadOnly Property rotate_left_normal As Image Implements Images.rotate_left_normal
        Get
            Return My.Resources.rotate_left_normal
        End Get
    End Property
    Public ReadOnly Property rotate_left_hover As Image Implements Images.rotate_left_hover
        Get
            Return My.Resources.rotate_left_hover
        End Get
    End Property
    Public ReadOnly Property rotate_left_down As Image Implements Images.rotate_left_down
        Get
            Return My.Resources.rotate_left_down
        End Get
    End Property
    Public ReadOnly Property rotate_right_normal As Image Implements Images.rotate_right_normal
        Get
            Return My.Resources.rotate_right_normal
        End Get
    End Property
    Public ReadOnly Property rotate_right_hover As Image Implements Images.rotate_right_hover
        Get
            Return My.Resources.rotate_right_hover
        End Get
    End Property
    Public ReadOnly Property rotate_right_down As Image Implements Images.rotate_right_down
        Get
            Return My.Resources.rotate_right_down
        End Get
    End Property
    ''' <summary>
    ''' The mirror_vertical and mirror_horizontal sets follow the same three-state pattern as the
    ''' rotate sets.
    ''' </summary>
    Public ReadOnly Property mirror_vertical_normal As Image Implements Images.mirror_vertical_normal
        Get
            Return My.Resources.mirror_vertical_normal
        End Get
    End Property
    Public ReadOnly Property mirror_vertical_hover As Image Implements Images.mirror_vertical_hover
        Get
            Return My.Resources.mirror_vertical_hover
        End Get
    End Property
    Public ReadOnly Property mirror_vertical_down As Image Implements Images.mirror_vertical_down
        Get
            Return My.Resources.mirror_vertical_down
        End Get
    End Property
    Public ReadOnly Property mirror_horizontal_normal As Image Implements Images.mirror_horizontal_normal
        Get
            Return My.Resources.mirror_horizontal_normal
        End Get
    End Property
    Public ReadOnly Property mirror_horizontal_hover As Image Implements Images.mirror_horizontal_hover
        Get
            Return My.Resources.mirror_horizontal_hover
        End Get
    End Property
    Public ReadOnly Property mirror_horizontal_down As Image Implements Images.mirror_horizontal_down
        Get
            Return My.Resources.mirror_horizontal_down
        End Get
    End Property
    ''' <summary>
    ''' play_select_right and play_select_left are a left and right pair with no state variants.
    ''' </summary>
    Public ReadOnly Property play_select_right As Image Implements Images.play_select_right
        Get
            Return My.Resources.play_select_right
        End Get
    End Property
    Public ReadOnly Property play_select_left As Image Implements Images.play_select_left
        Get
            Return My.Resources.play_select_left
        End Get
    End Property
    ''' <summary>
    ''' adjust_addtime has only hover and normal members here; no down member exists for it.
    ''' </summary>
    Public ReadOnly Property adjust_addtime_hover As Image Implements Images.adjust_addtime_hover
        Get
            Return My.Resources.adjust_addtime_hover
        End Get
    End Property
    Public ReadOnly Property adjust_addtime_normal As Image Implements Images.adjust_addtime_normal
        Get
            Return My.Resources.adjust_addtime_normal
        End Get
    End Property
    ''' <summary>
    ''' edit_adjust_delaytime likewise provides only hover and normal.
    ''' </summary>
    Public ReadOnly Property edit_adjust_delaytime_hover As Image Implements Images.edit_adjust_delaytime_hover
        Get
            Return My.Resources.edit_adjust_delaytime_hover
        End Get
    End Property
    Public ReadOnly Property edit_adjust_delaytime_normal As Image Implements Images.edit_adjust_delaytime_normal
        Get
            Return My.Resources.edit_adjust_delaytime_normal
        End Get
    End Property
    ''' <summary>
    ''' arrow_up is a single resource, separate from the arrow_up_normal, arrow_up_hover and
    ''' arrow_up_down set above.
    ''' </summary>
    Public ReadOnly Property arrow_up As Image Implements Images.arrow_up
        Get
            Return My.Resources.arrow_up
        End Get
    End Property
    Public ReadOnly Property arrow_down2 As Image Implements Images.arrow_down2
        Get
            Return My.Resources.arrow_down2
        End Get
    End Property
    ''' <summary>
    ''' sound_volume_bg2 and play_ProgressBar are single pictures with no state variants.
    ''' </summary>
    Public ReadOnly Property sound_volume_bg2 As Image Implements Images.sound_volume_bg2
        Get
            Return My.Resources.sound_volume_bg2
        End Get
    End Property
    Public ReadOnly Property play_ProgressBar As Image Implements Images.play_ProgressBar
        Get
            Return My.Resources.play_ProgressBar
        End Get
    End Property
    ''' <summary>
    ''' The play sets for play, pause, stop, next, pre, sound, no_sound, max, min and screenshot
    ''' each provide normal, hover and down members, read from identically named resources.
    ''' </summary>
    Public ReadOnly Property play_play_normal As Image Implements Images.play_play_normal
        Get
            Return My.Resources.play_play_normal
        End Get
    End Property
    Public ReadOnly Property play_play_hover As Image Implements Images.play_play_hover
        Get
            Return My.Resources.play_play_hover
        End Get
    End Property
    Public ReadOnly Property play_play_down As Image Implements Images.play_play_down
        Get
            Return My.Resources.play_play_down
        End Get
    End Property
    Public ReadOnly Property play_pause_normal As Image Implements Images.play_pause_normal
        Get
            Return My.Resources.play_pause_normal
        End Get
    End Property
    Public ReadOnly Property play_pause_hover As Image Implements Images.play_pause_hover
        Get
            Return My.Resources.play_pause_hover
        End Get
    End Property
    Public ReadOnly Property play_pause_down As Image Implements Images.play_pause_down
        Get
            Return My.Resources.play_pause_down
        End Get
    End Property
    Public ReadOnly Property play_stop_normal As Image Implements Images.play_stop_normal
        Get
            Return My.Resources.play_stop_normal
        End Get
    End Property
    Public ReadOnly Property play_stop_hover As Image Implements Images.play_stop_hover
        Get
            Return My.Resources.play_stop_hover
        End Get
    End Property
    Public ReadOnly Property play_stop_down As Image Implements Images.play_stop_down
        Get
            Return My.Resources.play_stop_down
        End Get
    End Property
    Public ReadOnly Property play_next_normal As Image Implements Images.play_next_normal
        Get
            Return My.Resources.play_next_normal
        End Get
    End Property
    Public ReadOnly Property play_next_hover As Image Implements Images.play_next_hover
        Get
            Return My.Resources.play_next_hover
        End Get
    End Property
    Public ReadOnly Property play_next_down As Image Implements Images.play_next_down
        Get
            Return My.Resources.play_next_down
        End Get
    End Property
    Public ReadOnly Property play_pre_normal As Image Implements Images.play_pre_normal
        Get
            Return My.Resources.play_pre_normal
        End Get
    End Property
    Public ReadOnly Property play_pre_hover As Image Implements Images.play_pre_hover
        Get
            Return My.Resources.play_pre_hover
        End Get
    End Property
    Public ReadOnly Property play_pre_down As Image Implements Images.play_pre_down
        Get
            Return My.Resources.play_pre_down
        End Get
    End Property
    Public ReadOnly Property play_sound_normal As Image Implements Images.play_sound_normal
        Get
            Return My.Resources.play_sound_normal
        End Get
    End Property
    Public ReadOnly Property play_sound_hover As Image Implements Images.play_sound_hover
        Get
            Return My.Resources.play_sound_hover
        End Get
    End Property
    Public ReadOnly Property play_sound_down As Image Implements Images.play_sound_down
        Get
            Return My.Resources.play_sound_down
        End Get
    End Property
    ''' <summary>
    ''' play_no_sound is a separate resource set from play_sound, even though the two names share
    ''' most of their letters.
    ''' </summary>
    Public ReadOnly Property play_no_sound_normal As Image Implements Images.play_no_sound_normal
        Get
            Return My.Resources.play_no_sound_normal
        End Get
    End Property
    Public ReadOnly Property play_no_sound_hover As Image Implements Images.play_no_sound_hover
        Get
            Return My.Resources.play_no_sound_hover
        End Get
    End Property
    Public ReadOnly Property play_no_sound_down As Image Implements Images.play_no_sound_down
        Get
            Return My.Resources.play_no_sound_down
        End Get
    End Property
    ''' <summary>
    ''' play_max and play_min read resources separate from the Max and Min sets near the top of the
    ''' class.
    ''' </summary>
    Public ReadOnly Property play_max_normal As Image Implements Images.play_max_normal
        Get
            Return My.Resources.play_max_normal
        End Get
    End Property
    Public ReadOnly Property play_max_hover As Image Implements Images.play_max_hover
        Get
            Return My.Resources.play_max_hover
        End Get
    End Property
    Public ReadOnly Property play_max_down As Image Implements Images.play_max_down
        Get
            Return My.Resources.play_max_down
        End Get
    End Property
    Public ReadOnly Property play_min_normal As Image Implements Images.play_min_normal
        Get
            Return My.Resources.play_min_normal
        End Get
    End Property
    Public ReadOnly Property play_min_hover As Image Implements Images.play_min_hover
        Get
            Return My.Resources.play_min_hover
        End Get
    End Property
    Public ReadOnly Property play_min_down As Image Implements Images.play_min_down
        Get
            Return My.Resources.play_min_down
        End Get
    End Property
    Public ReadOnly Property screenshot_normal As Image Implements Images.screenshot_normal
        Get
            Return My.Resources.screenshot_normal
        End Get
    End Property
    Public ReadOnly Property screenshot_hover As Image Implements Images.screenshot_hover
        Get
            Return My.Resources.screenshot_hover
        End Get
    End Property
    Public ReadOnly Property screenshot_down As Image Implements Images.screenshot_down
        Get
            Return My.Resources.screenshot_down
        End Get
    End Property
    ''' <summary>
    ''' music_pic is a single picture with no state variants.
    ''' </summary>
    Public ReadOnly Property music_pic As Image Implements Images.music_pic
        Get
            Return My.Resources.music_pic
        End Get
    End Property
    ''' <summary>
    ''' The time_task set is separate from the time_task_arrow set above, and each reads its own
    ''' resources.
    ''' </summary>
    Public ReadOnly Property time_task_normal As Image Implements Images.time_task_normal
        Get
            Return My.Resources.time_task_normal
        End Get
    End Property
    Public ReadOnly Property time_task_hover As Image Implements Images.time_task_hover
        Get
            Return My.Resources.time_task_hover
        End Get
    End Property
    Public ReadOnly Property time_task_down As Image Implements Images.time_task_down
        Get
            Return My.Resources.time_task_down
        End Get
    End Property
    ''' <summary>
    ''' Add has only normal and hover members here, with no down member.
    ''' </summary>
    Public ReadOnly Property Add_normal As Image Implements Images.Add_normal
        Get
            Return My.Resources.Add_normal
        End Get
    End Property
    Public ReadOnly Property Add_hover As Image Implements Images.Add_hover
        Get
            Return My.Resources.Add_hover
        End Get
    End Property
    ''' <summary>
    ''' The property is spelled edit_normal, but it reads My.Resources.Edit_normal; edit_hover
    ''' likewise reads Edit_hover. Case differences in Visual Basic identifiers do not change which
    ''' member is bound.
    ''' </summary>
    Public ReadOnly Property edit_normal As Image Implements Images.edit_normal
        Get
            Return My.Resources.Edit_normal
        End Get
    End Property
    Public ReadOnly Property edit_hover As Image Implements Images.edit_hover
        Get
            Return My.Resources.Edit_hover
        End Get
    End Property
    ''' <summary>
    ''' Browse_down reads the resource member spelled browse_down. Like Crop16 and edit, this
    ''' resolves only because identifiers are compared without regard to case.
    ''' </summary>
    Public ReadOnly Property Browse_normal As Image Implements Images.Browse_normal
        Get
            Return My.Resources.Browse_normal
        End Get
    End Property
    Public ReadOnly Property Browse_hover As Image Implements Images.Browse_hover
        Get
            Return My.Resources.Browse_hover
        End Get
    End Property
    Public ReadOnly Property Browse_down As Image Implements Images.Browse_down
        Get
            Return My.Resources.browse_down
        End Get
    End Property
    ''' <summary>
    ''' The Profile set follows the usual three-state pattern with matching names.
    ''' </summary>
    Public ReadOnly Property Profile_normal As Image Implements Images.Profile_normal
        Get
            Return My.Resources.Profile_normal
        End Get
    End Property
    Public ReadOnly Property Profile_hover As Image Implements Images.Profile_hover
        Get
            Return My.Resources.Profile_hover
        End Get
    End Property
    Public ReadOnly Property Profile_down As Image Implements Images.Profile_down
        Get
            Return My.Resources.Profile_down
        End Get
    End Property
    ''' <summary>
    ''' The arrow set of normal, hover and down is separate from the arrow_up and arrow_down sets,
    ''' although its down member is named arrow_down.
    ''' </summary>
    Public ReadOnly Property arrow_normal As Image Implements Images.arrow_normal
        Get
            Return My.Resources.arrow_normal
        End Get
    End Property
    Public ReadOnly Property arrow_hover As Image Implements Images.arrow_hover
        Get
            Return My.Resources.arrow_hover
        End Get
    End Property
    Public ReadOnly Property arrow_down As Image Implements Images.arrow_down
        Get
            Return My.Resources.arrow_down
        End Get
    End Property
    ''' <summary>
    ''' setting_logo is a single picture with no state variants.
    ''' </summary>
    Public ReadOnly Property setting_logo As Image Implements Images.setting_logo
        Get
            Return My.Resources.setting_logo
        End Get
    End Property
    ''' <summary>
    ''' pop_trial through pop_award continue the pop group above, each as a single picture with no
    ''' state variants.
    ''' </summary>
    Public ReadOnly Property pop_trial As Image Implements Images.pop_trial
        Get
            Return My.Resources.pop_trial
        End Get
    End Property
    Public ReadOnly Property pop_registered As Image Implements Images.pop_registered
        Get
            Return My.Resources.pop_registered
        End Get
    End Property
    Public ReadOnly Property pop_right As Image Implements Images.pop_right
        Get
            Return My.Resources.pop_right
        End Get
    End Property
    Public ReadOnly Property pop_invalid As Image Implements Images.pop_invalid
        Get
            Return My.Resources.pop_invalid
        End Get
    End Property
    Public ReadOnly Property pop_award As Image Implements Images.pop_award
        Get
            Return My.Resources.pop_award
        End Get
    End Property

    ''' <summary>
    ''' TaskLock, TaskShutdown, TaskQuit and TaskSleep are four single pictures, each read from the
    ''' resource of the identical name.
    ''' </summary>
    Public ReadOnly Property TaskLock As Image Implements Images.TaskLock
        Get
            Return My.Resources.TaskLock
        End Get
    End Property

    Public ReadOnly Property TaskShutdown As Image Implements Images.TaskShutdown
        Get
            Return My.Resources.TaskShutdown
        End Get
    End Property
    Public ReadOnly Property TaskQuit As Image Implements Images.TaskQuit
        Get
            Return My.Resources.TaskQuit
        End Get
    End Property
    Public ReadOnly Property TaskSleep As Image Implements Images.TaskSleep
        Get
            Return My.Resources.TaskSleep
        End Get
    End Property


End Class
End Namespace
