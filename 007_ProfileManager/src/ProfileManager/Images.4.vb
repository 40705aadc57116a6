Namespace ProfileManager

    Partial Module Images

        ''' <summary>
        ''' Every member of a Module is shared, so each property holds one image for the whole
        ''' process. A value set from any screen is what every later reader gets. Each property
        ''' reads and writes one ProfileImage field, numbered in unbroken order from 184 at
        ''' mv_effect_Marbles to 244 at player_zoom_large_down. Changing a number here makes that
        ''' name yield a different image, so keep names and numbers paired.
        ''' </summary>
        Public Property mv_effect_Marbles As System.Drawing.Image
            Get
                ' The getter adds no copying of its own. Code that disposes of or draws on the
                ' returned image may therefore affect every other user of this name.
                Return ProfileImage184
            End Get
            Set(value As System.Drawing.Image)
                ' The setter stores whatever reference it is given, Nothing included, without any
                ' check, and a getter then returns that Nothing. The image being replaced is not
                ' disposed here, so the caller that swaps images decides what becomes of the old
                ' one.
                ProfileImage184 = value
            End Set
        End Property

        ''' <summary>
        ''' mv_effect_None reads field 185, one past Marbles at 184. Each property after it moves up
        ''' by one, so a property's field number is 184 plus its position counted from Marbles,
        ''' starting at zero. Peel, at position 2, gets 186.
        ''' </summary>
        Public Property mv_effect_None As System.Drawing.Image
            Get
                Return ProfileImage185
            End Get
            Set(value As System.Drawing.Image)
                ' The setter keeps the caller's own object, not a copy. If the caller later
                ' disposes the image it passed in, this property goes on returning that disposed
                ' image to every reader.
                ProfileImage185 = value
            End Set
        End Property

        ''' <summary>
        ''' Peel and PeelDown are separate names with separate fields, 186 and 187. Setting one
        ''' leaves the other as it was.
        ''' </summary>
        Public Property mv_effect_Peel As System.Drawing.Image
            Get
                Return ProfileImage186
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage186 = value
            End Set
        End Property

        Public Property mv_effect_PeelDown As System.Drawing.Image
            Get
                ' Each getter reads only its own field. Setting mv_effect_Peel therefore never
                ' changes what mv_effect_PeelDown returns, even when the two images look alike.
                Return ProfileImage187
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage187 = value
            End Set
        End Property

        Public Property mv_effect_Push As System.Drawing.Image
            Get
                Return ProfileImage188
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage188 = value
            End Set
        End Property

        ''' <summary>
        ''' Ripple and RippleNW follow the same pattern as Peel and PeelDown: a base name and a
        ''' suffixed name, each on its own field, 189 and 190.
        ''' </summary>
        Public Property mv_effect_Ripple As System.Drawing.Image
            Get
                Return ProfileImage189
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage189 = value
            End Set
        End Property

        Public Property mv_effect_RippleNW As System.Drawing.Image
            Get
                Return ProfileImage190
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage190 = value
            End Set
        End Property

        Public Property mv_effect_Scratch As System.Drawing.Image
            Get
                Return ProfileImage191
            End Get
            Set(value As System.Drawing.Image)
                ' Scratch sits at position 7 from Marbles, so 184 + 7 gives its field, 191.
                ' Inserting a new name above it without renumbering would shift this arithmetic
                ' for every name that follows.
                ProfileImage191 = value
            End Set
        End Property

        Public Property mv_effect_ScratchMerge As System.Drawing.Image
            Get
                ' ScratchMerge is at position 8, and 184 + 8 = 192, which matches the field it
                ' returns.
                Return ProfileImage192
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage192 = value
            End Set
        End Property

        Public Property mv_effect_SlideIn As System.Drawing.Image
            Get
                Return ProfileImage193
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage193 = value
            End Set
        End Property

        ''' <summary>
        ''' SlideInSW reads 194, directly after SlideIn at 193. The two names share a prefix, but
        ''' nothing here links their values.
        ''' </summary>
        Public Property mv_effect_SlideInSW As System.Drawing.Image
            Get
                Return ProfileImage194
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage194 = value
            End Set
        End Property

        Public Property mv_effect_Swing As System.Drawing.Image
            Get
                Return ProfileImage195
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage195 = value
            End Set
        End Property

        ''' <summary>
        ''' The four VenetianBlinds names read four consecutive fields, 196 through 199. Each can be
        ''' replaced on its own.
        ''' </summary>
        Public Property mv_effect_VenetianBlinds As System.Drawing.Image
            Get
                Return ProfileImage196
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage196 = value
            End Set
        End Property

        Public Property mv_effect_VenetianBlindsCheq As System.Drawing.Image
            Get
                Return ProfileImage197
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage197 = value
            End Set
        End Property

        Public Property mv_effect_VenetianBlindsDiam As System.Drawing.Image
            Get
                Return ProfileImage198
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage198 = value
            End Set
        End Property

        ''' <summary>
        ''' Visual Basic ignores case in names, so a caller that writes mv_effect_venetianblindshor
        ''' reaches this same property and field 199.
        ''' </summary>
        Public Property mv_effect_VenetianBlindsHOR As System.Drawing.Image
            Get
                Return ProfileImage199
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage199 = value
            End Set
        End Property

        Public Property mv_effect_Weave As System.Drawing.Image
            Get
                Return ProfileImage200
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage200 = value
            End Set
        End Property

        ''' <summary>
        ''' WeaveHOR, at field 201, ends the mv_effect_ names. From 184 to 201 there are 201 - 184 +
        ''' 1 = 18 effect images, which matches the 18 effect properties listed here.
        ''' </summary>
        Public Property mv_effect_WeaveHOR As System.Drawing.Image
            Get
                Return ProfileImage201
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage201 = value
            End Set
        End Property

        ''' <summary>
        ''' Form.Icon takes a System.Drawing.Icon, not an Image, so this value needs converting
        ''' before it can be used as a window icon.
        ''' </summary>
        Public Property mv_icon As System.Drawing.Image
            Get
                ' The getter hands back the stored Image as it is. It builds and caches no Icon,
                ' so any conversion a caller makes runs again on each use unless the caller keeps
                ' its result.
                Return ProfileImage202
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage202 = value
            End Set
        End Property

        ''' <summary>
        ''' Module members can be named without the Images prefix inside the ProfileManager
        ''' namespace. A bare mv_pictovideo_save in that namespace therefore refers to this property
        ''' and field 203.
        ''' </summary>
        Public Property mv_pictovideo_save As System.Drawing.Image
            Get
                Return ProfileImage203
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage203 = value
            End Set
        End Property

        ''' <summary>
        ''' mv_preview and mv_preview_hover form a pair of two states, 204 and 205, with no down
        ''' image. They do not fit the three-image sets that begin at open_imge_down.
        ''' </summary>
        Public Property mv_preview As System.Drawing.Image
            Get
                Return ProfileImage204
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage204 = value
            End Set
        End Property

        Public Property mv_preview_hover As System.Drawing.Image
            Get
                Return ProfileImage205
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage205 = value
            End Set
        End Property

        Public Property mv_video_addpics As System.Drawing.Image
            Get
                Return ProfileImage206
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage206 = value
            End Set
        End Property

        ''' <summary>
        ''' The view eye pair stores hover at 207 before normal at 208. That is the reverse of the
        ''' preview pair, where the plain image comes first, so field order does not show which
        ''' image is the default.
        ''' </summary>
        Public Property mv_view_eye_hover As System.Drawing.Image
            Get
                Return ProfileImage207
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage207 = value
            End Set
        End Property

        Public Property mv_view_eye_normal As System.Drawing.Image
            Get
                Return ProfileImage208
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage208 = value
            End Set
        End Property

        ''' <summary>
        ''' From here the button images come in down, hover and normal sets, one per mouse state. A
        ''' new image for a button usually needs all three set, or the button changes look between
        ''' states.
        ''' </summary>
        Public Property open_imge_down As System.Drawing.Image
            Get
                ' Each three-image set here is stored in the order down, hover, normal. Normal is
                ' therefore two fields above down in every set: open_imge_down is 209 and
                ' open_imge_normal is 211.
                Return ProfileImage209
            End Get
            Set(value As System.Drawing.Image)
                ' The assignment takes no lock. If two threads set this property at once, the last
                ' write wins, and later readers see that reference.
                ProfileImage209 = value
            End Set
        End Property

        Public Property open_imge_hover As System.Drawing.Image
            Get
                Return ProfileImage210
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage210 = value
            End Set
        End Property

        Public Property open_imge_normal As System.Drawing.Image
            Get
                Return ProfileImage211
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage211 = value
            End Set
        End Property

        ''' <summary>
        ''' other_list_play starts right after open_imge ends. Its down, hover and normal images
        ''' take 212, 213 and 214.
        ''' </summary>
        Public Property other_list_play_down As System.Drawing.Image
            Get
                Return ProfileImage212
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage212 = value
            End Set
        End Property

        Public Property other_list_play_hover As System.Drawing.Image
            Get
                Return ProfileImage213
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage213 = value
            End Set
        End Property

        Public Property other_list_play_normal As System.Drawing.Image
            Get
                Return ProfileImage214
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage214 = value
            End Set
        End Property

        ''' <summary>
        ''' other_popup_loading is a single image at 215. It sits between two sets and takes one
        ''' field, which is why output_down starts at 216 and not at 215.
        ''' </summary>
        Public Property other_popup_loading As System.Drawing.Image
            Get
                Return ProfileImage215
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage215 = value
            End Set
        End Property

        ''' <summary>
        ''' output_down, output_hover and output_normal differ only in the state suffix. Code that
        ''' builds these names from a prefix and a state relies on that spelling.
        ''' </summary>
        Public Property output_down As System.Drawing.Image
            Get
                ' output_down reads 216, so output_hover and output_normal follow at 217 and 218
                ' under the down, hover, normal order.
                Return ProfileImage216
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage216 = value
            End Set
        End Property

        Public Property output_hover As System.Drawing.Image
            Get
                Return ProfileImage217
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage217 = value
            End Set
        End Property

        Public Property output_normal As System.Drawing.Image
            Get
                Return ProfileImage218
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage218 = value
            End Set
        End Property

        ''' <summary>
        ''' play_* and other_list_play_* are separate sets. Replacing one does not change the other.
        ''' </summary>
        Public Property play_down As System.Drawing.Image
            Get
                ' play_down at 219 begins a set with the same three suffixes as other_list_play,
                ' but it uses fields 219 to 221 instead of 212 to 214.
                Return ProfileImage219
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage219 = value
            End Set
        End Property

        Public Property play_hover As System.Drawing.Image
            Get
                Return ProfileImage220
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage220 = value
            End Set
        End Property

        Public Property play_normal As System.Drawing.Image
            Get
                Return ProfileImage221
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage221 = value
            End Set
        End Property

        ''' <summary>
        ''' Looping and non-looping each have their own full set. A toggle shows one set or the
        ''' other, so restyling only one leaves the other state's look unchanged.
        ''' </summary>
        Public Property player_loop_down As System.Drawing.Image
            Get
                ' The loop set uses 222 to 224. The noloop set comes straight after at 225 to 227,
                ' so each noloop field is its loop counterpart plus 3. For example,
                ' player_loop_hover at 223 pairs with player_noloop_hover at 226.
                Return ProfileImage222
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage222 = value
            End Set
        End Property

        Public Property player_loop_hover As System.Drawing.Image
            Get
                Return ProfileImage223
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage223 = value
            End Set
        End Property

        Public Property player_loop_normal As System.Drawing.Image
            Get
                Return ProfileImage224
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage224 = value
            End Set
        End Property

        ''' <summary>
        ''' player_noloop_down reads 225, which is 222 + 3, the field three above player_loop_down.
        ''' </summary>
        Public Property player_noloop_down As System.Drawing.Image
            Get
                Return ProfileImage225
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage225 = value
            End Set
        End Property

        Public Property player_noloop_hover As System.Drawing.Image
            Get
                Return ProfileImage226
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage226 = value
            End Set
        End Property

        Public Property player_noloop_normal As System.Drawing.Image
            Get
                Return ProfileImage227
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage227 = value
            End Set
        End Property

        ''' <summary>
        ''' player_pic has no state variants. It is one image with no down or hover counterpart.
        ''' </summary>
        Public Property player_pic As System.Drawing.Image
            Get
                ' player_pic takes the single field 228 between the noloop set and the size sets.
                ' As a result, the half set starts at 229.
                Return ProfileImage228
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage228 = value
            End Set
        End Property

        ''' <summary>
        ''' Half, once and twice are three separate size sets of three images each. A control that
        ''' cycles through sizes reads a different set for each size.
        ''' </summary>
        Public Property player_size_half_down As System.Drawing.Image
            Get
                ' The three size sets lie back to back from 229. The down image of set k, counting
                ' half as 0, is at 229 + 3k. Twice, with k = 2, gives 235, which matches
                ' player_size_twice_down.
                Return ProfileImage229
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage229 = value
            End Set
        End Property

        Public Property player_size_half_hover As System.Drawing.Image
            Get
                Return ProfileImage230
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage230 = value
            End Set
        End Property

        Public Property player_size_half_normal As System.Drawing.Image
            Get
                Return ProfileImage231
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage231 = value
            End Set
        End Property

        ''' <summary>
        ''' player_size_once_down reads 232, which is 229 + 3 for the second size set.
        ''' </summary>
        Public Property player_size_once_down As System.Drawing.Image
            Get
                Return ProfileImage232
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage232 = value
            End Set
        End Property

        Public Property player_size_once_hover As System.Drawing.Image
            Get
                Return ProfileImage233
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage233 = value
            End Set
        End Property

        Public Property player_size_once_normal As System.Drawing.Image
            Get
                Return ProfileImage234
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage234 = value
            End Set
        End Property

        ''' <summary>
        ''' player_size_twice_down reads 235, the first field of the last size set. That set runs to
        ''' 237.
        ''' </summary>
        Public Property player_size_twice_down As System.Drawing.Image
            Get
                Return ProfileImage235
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage235 = value
            End Set
        End Property

        Public Property player_size_twice_hover As System.Drawing.Image
            Get
                Return ProfileImage236
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage236 = value
            End Set
        End Property

        Public Property player_size_twice_normal As System.Drawing.Image
            Get
                Return ProfileImage237
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage237 = value
            End Set
        End Property

        ''' <summary>
        ''' Subtitle hide and show are two separate sets, like loop and noloop. Each state of the
        ''' toggle needs its own down, hover and normal images.
        ''' </summary>
        Public Property player_subtitle_hide_down As System.Drawing.Image
            Get
                ' The subtitle hide set starts at 238, the field just after the last size image at
                ' 237. It covers 238 to 240.
                Return ProfileImage238
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage238 = value
            End Set
        End Property

        Public Property player_subtitle_hide_hover As System.Drawing.Image
            Get
                Return ProfileImage239
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage239 = value
            End Set
        End Property

        Public Property player_subtitle_hide_normal As System.Drawing.Image
            Get
                Return ProfileImage240
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage240 = value
            End Set
        End Property

        ''' <summary>
        ''' player_subtitle_show_down reads 241, three above player_subtitle_hide_down. Each hide
        ''' field and its show counterpart differ by 3, as loop and noloop do.
        ''' </summary>
        Public Property player_subtitle_show_down As System.Drawing.Image
            Get
                Return ProfileImage241
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage241 = value
            End Set
        End Property

        Public Property player_subtitle_show_hover As System.Drawing.Image
            Get
                Return ProfileImage242
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage242 = value
            End Set
        End Property

        Public Property player_subtitle_show_normal As System.Drawing.Image
            Get
                Return ProfileImage243
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage243 = value
            End Set
        End Property

        ''' <summary>
        ''' player_zoom_large_down reads 244, the last field in the numbered run from 184. It has no
        ''' hover or normal property here.
        ''' </summary>
        Public Property player_zoom_large_down As System.Drawing.Image
            Get
                Return ProfileImage244
            End Get
            Set(value As System.Drawing.Image)
                ' Like every setter above, this one stores the reference with no check and no
                ' disposal, so the most recent assignment is what all later readers of
                ' player_zoom_large_down receive.
                ProfileImage244 = value
            End Set
        End Property

    End Module

End Namespace
