Option Strict On
Option Explicit On


Namespace ProfileManager

    Partial Module Images

        Public Property player_zoom_large_hover() As System.Drawing.Image
            Get
                Return ProfileImage245
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage245 = value
            End Set
        End Property

        Public Property player_zoom_large_normal() As System.Drawing.Image
            Get
                Return ProfileImage246
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage246 = value
            End Set
        End Property

        Public Property player_zoom_mini_down() As System.Drawing.Image
            Get
                Return ProfileImage247
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage247 = value
            End Set
        End Property

        Public Property player_zoom_mini_hover() As System.Drawing.Image
            Get
                Return ProfileImage248
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage248 = value
            End Set
        End Property

        Public Property player_zoom_mini_normal() As System.Drawing.Image
            Get
                Return ProfileImage249
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage249 = value
            End Set
        End Property

        Public Property pop_error() As System.Drawing.Image
            Get
                Return ProfileImage250
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage250 = value
            End Set
        End Property

        Public Property pop_information() As System.Drawing.Image
            Get
                Return ProfileImage251
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage251 = value
            End Set
        End Property

        Public Property pop_invalid() As System.Drawing.Image
            Get
                Return ProfileImage252
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage252 = value
            End Set
        End Property

        Public Property pop_ok() As System.Drawing.Image
            Get
                Return ProfileImage253
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage253 = value
            End Set
        End Property

        Public Property pop_question() As System.Drawing.Image
            Get
                Return ProfileImage254
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage254 = value
            End Set
        End Property

        Public Property pop_right() As System.Drawing.Image
            Get
                Return ProfileImage255
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage255 = value
            End Set
        End Property

        Public Property pop_trial() As System.Drawing.Image
            Get
                Return ProfileImage256
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage256 = value
            End Set
        End Property

        Public Property pop_warning() As System.Drawing.Image
            Get
                Return ProfileImage257
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage257 = value
            End Set
        End Property

        Public Property pop_warning_old() As System.Drawing.Image
            Get
                Return ProfileImage258
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage258 = value
            End Set
        End Property

        Public Property poweredby() As System.Drawing.Image
            Get
                Return ProfileImage259
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage259 = value
            End Set
        End Property

        Public Property produce_bg() As System.Drawing.Image
            Get
                Return ProfileImage260
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage260 = value
            End Set
        End Property

        Public Property produce_fg() As System.Drawing.Image
            Get
                Return ProfileImage261
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage261 = value
            End Set
        End Property

        Public Property profile_3gp() As System.Drawing.Image
            Get
                Return ProfileImage262
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage262 = value
            End Set
        End Property

        Public Property profile_3gp_icons() As System.Drawing.Image
            Get
                Return ProfileImage263
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage263 = value
            End Set
        End Property

        Public Property profile_amv() As System.Drawing.Image
            Get
                Return ProfileImage264
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage264 = value
            End Set
        End Property

        Public Property profile_amv_icons() As System.Drawing.Image
            Get
                Return ProfileImage265
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage265 = value
            End Set
        End Property

        Public Property profile_android() As System.Drawing.Image
            Get
                Return ProfileImage266
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage266 = value
            End Set
        End Property

        Public Property profile_android_icons() As System.Drawing.Image
            Get
                Return ProfileImage267
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage267 = value
            End Set
        End Property

        Public Property profile_apple() As System.Drawing.Image
            Get
                Return ProfileImage268
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage268 = value
            End Set
        End Property

        Public Property profile_apple_1_3gs() As System.Drawing.Image
            Get
                Return ProfileImage269
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage269 = value
            End Set
        End Property

        Public Property profile_apple_4_4s() As System.Drawing.Image
            Get
                Return ProfileImage270
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage270 = value
            End Set
        End Property

        Public Property profile_apple_5_5s() As System.Drawing.Image
            Get
                Return ProfileImage271
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage271 = value
            End Set
        End Property

        Public Property profile_apple_6() As System.Drawing.Image
            Get
                Return ProfileImage272
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage272 = value
            End Set
        End Property

        Public Property profile_apple_6plus() As System.Drawing.Image
            Get
                Return ProfileImage273
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage273 = value
            End Set
        End Property

        Public Property profile_apple_apple_tv() As System.Drawing.Image
            Get
                Return ProfileImage274
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage274 = value
            End Set
        End Property

        Public Property profile_apple_ipad() As System.Drawing.Image
            Get
                Return ProfileImage275
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage275 = value
            End Set
        End Property

        Public Property profile_apple_ipad_2() As System.Drawing.Image
            Get
                Return ProfileImage276
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage276 = value
            End Set
        End Property

        Public Property profile_apple_ipad_air() As System.Drawing.Image
            Get
                Return ProfileImage277
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage277 = value
            End Set
        End Property

        Public Property profile_apple_ipad_mini() As System.Drawing.Image
            Get
                Return ProfileImage278
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage278 = value
            End Set
        End Property

        Public Property profile_apple_ipad_mini2() As System.Drawing.Image
            Get
                Return ProfileImage279
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage279 = value
            End Set
        End Property

        Public Property profile_apple_ipad3() As System.Drawing.Image
            Get
                Return ProfileImage280
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage280 = value
            End Set
        End Property

        Public Property profile_apple_ipad4() As System.Drawing.Image
            Get
                Return ProfileImage281
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage281 = value
            End Set
        End Property

        Public Property profile_apple_iphone_1_3gs() As System.Drawing.Image
            Get
                Return ProfileImage282
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage282 = value
            End Set
        End Property

        Public Property profile_apple_iphone4() As System.Drawing.Image
            Get
                Return ProfileImage283
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage283 = value
            End Set
        End Property

        Public Property profile_apple_iphone4s() As System.Drawing.Image
            Get
                Return ProfileImage284
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage284 = value
            End Set
        End Property

        Public Property profile_apple_iphone5() As System.Drawing.Image
            Get
                Return ProfileImage285
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage285 = value
            End Set
        End Property

        Public Property profile_apple_iphone5c() As System.Drawing.Image
            Get
                Return ProfileImage286
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage286 = value
            End Set
        End Property

        Public Property profile_apple_iphone5s() As System.Drawing.Image
            Get
                Return ProfileImage287
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage287 = value
            End Set
        End Property

        Public Property profile_apple_iphone6_plus() As System.Drawing.Image
            Get
                Return ProfileImage288
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage288 = value
            End Set
        End Property

        Public Property profile_apple_ipod() As System.Drawing.Image
            Get
                Return ProfileImage289
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage289 = value
            End Set
        End Property

        Public Property profile_apple_ipod_classic() As System.Drawing.Image
            Get
                Return ProfileImage290
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage290 = value
            End Set
        End Property

        Public Property profile_apple_ipod_nano() As System.Drawing.Image
            Get
                Return ProfileImage291
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage291 = value
            End Set
        End Property

        Public Property profile_apple_ipod_touch_1_3() As System.Drawing.Image
            Get
                Return ProfileImage292
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage292 = value
            End Set
        End Property

        Public Property profile_apple_ipod_touch_4() As System.Drawing.Image
            Get
                Return ProfileImage293
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage293 = value
            End Set
        End Property

        Public Property profile_apple_ipod_touch_5() As System.Drawing.Image
            Get
                Return ProfileImage294
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage294 = value
            End Set
        End Property

        Public Property profile_apple_new_apple_tv() As System.Drawing.Image
            Get
                Return ProfileImage295
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage295 = value
            End Set
        End Property

        Public Property profile_apple_new_ipad() As System.Drawing.Image
            Get
                Return ProfileImage296
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage296 = value
            End Set
        End Property

        Public Property profile_apple_quicktime() As System.Drawing.Image
            Get
                Return ProfileImage297
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage297 = value
            End Set
        End Property

        Public Property profile_apple_same_as_source() As System.Drawing.Image
            Get
                Return ProfileImage298
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage298 = value
            End Set
        End Property

        Public Property profile_apple_touch() As System.Drawing.Image
            Get
                Return ProfileImage299
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage299 = value
            End Set
        End Property

        Public Property profile_apple_tv() As System.Drawing.Image
            Get
                Return ProfileImage300
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage300 = value
            End Set
        End Property

        Public Property profile_apple_tv2() As System.Drawing.Image
            Get
                Return ProfileImage301
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage301 = value
            End Set
        End Property

        Public Property profile_archos() As System.Drawing.Image
            Get
                Return ProfileImage302
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage302 = value
            End Set
        End Property

        Public Property profile_arrow_down() As System.Drawing.Image
            Get
                Return ProfileImage303
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage303 = value
            End Set
        End Property

        Public Property profile_arrow_hover() As System.Drawing.Image
            Get
                Return ProfileImage304
            End Get
            Set(value As System.Drawing.Image)
                ProfileImage304 = value
            End Set
        End Property

    End Module

End Namespace
