''' <summary>
''' Provides ready-made Font objects for the UI, all in one family taken from the system caption
''' font. Every field is created when the module is first accessed. Each is a single instance shared
''' by all callers, so disposing one leaves a disposed font for every other user.
''' </summary>
Public Module Fonts
    ''' <summary>
    ''' The family is read once, at module start; later changes to the system caption font are not
    ''' picked up.
    ''' </summary>
    Public ReadOnly DefaultFontFamily As FontFamily = System.Drawing.SystemFonts.CaptionFont.FontFamily
    ''' <summary>
    ''' Unlike the fields, this property is evaluated on each read and is not tied to
    ''' DefaultFontFamily.
    ''' </summary>
    Public ReadOnly Property DefaultSubtitleFontFamily As FontFamily
        Get
            Return FontFamily.GenericSansSerif
        End Get
    End Property

    ''' <summary>
    ''' The number in each name is the em size in pixels at 96 DPI, while the size passed is in
    ''' points, three quarters of that: Font12 is 12 × 0.75 = 9 points, which renders at 12 pixels
    ''' on a 96 DPI display and grows on higher-DPI displays.
    ''' </summary>
    Public ReadOnly Font6 As Font = New Font(DefaultFontFamily, 4.5F)
    Public ReadOnly Font7 As Font = New Font(DefaultFontFamily, 5.25F)
    Public ReadOnly Font8 As Font = New Font(DefaultFontFamily, 6.0F)
    Public ReadOnly Font9 As Font = New Font(DefaultFontFamily, 6.75F)
    Public ReadOnly Font10 As Font = New Font(DefaultFontFamily, 7.5F)
    Public ReadOnly Font11 As Font = New Font(DefaultFontFamily, 8.25F)
    Public ReadOnly Font12 As Font = New Font(DefaultFontFamily, 9.0F)
    ''' <summary>
    ''' Bold and Italic variants share the size of their plain counterpart; only the style differs.
    ''' </summary>
    Public ReadOnly Font12Bold As Font = New Font(DefaultFontFamily, 9.0F, FontStyle.Bold)
    Public ReadOnly Font12Italic As Font = New Font(DefaultFontFamily, 9.0F, FontStyle.Italic)
    Public ReadOnly Font13 As Font = New Font(DefaultFontFamily, 9.75F)
    Public ReadOnly Font13Bold As Font = New Font(DefaultFontFamily, 9.75F, FontStyle.Bold)
    Public ReadOnly Font14 As Font = New Font(DefaultFontFamily, 10.5F)
    Public ReadOnly Font14Bold As Font = New Font(DefaultFontFamily, 10.5F, FontStyle.Bold)
    Public ReadOnly Font15 As Font = New Font(DefaultFontFamily, 11.25F)
    Public ReadOnly Font15Bold As Font = New Font(DefaultFontFamily, 11.25F, FontStyle.Bold)
    Public ReadOnly Font16 As Font = New Font(DefaultFontFamily, 12.0F)
    Public ReadOnly Font16Bold As Font = New Font(DefaultFontFamily, 12.0F, FontStyle.Bold)
    Public ReadOnly Font17 As Font = New Font(DefaultFontFamily, 12.75F)
    Public ReadOnly Font17Bold As Font = New Font(DefaultFontFamily, 12.75F, FontStyle.Bold)
    Public ReadOnly Font18 As Font = New Font(DefaultFontFamily, 13.5F)
    Public ReadOnly Font18Bold As Font = New Font(DefaultFontFamily, 13.5F, FontStyle.Bold)
    Public ReadOnly Font20 As Font = New Font(DefaultFontFamily, 15.0F)
    Public ReadOnly Font20Bold As Font = New Font(DefaultFontFamily, 15.0F, FontStyle.Bold)
    Public ReadOnly Font24 As Font = New Font(DefaultFontFamily, 18.0F)
    Public ReadOnly Font24Bold As Font = New Font(DefaultFontFamily, 18.0F, FontStyle.Bold)
    Public ReadOnly Font26 As Font = New Font(DefaultFontFamily, 19.5F)
    Public ReadOnly Font26Bold As Font = New Font(DefaultFontFamily, 19.5F, FontStyle.Bold)

    Public ReadOnly Font28 As Font = New Font(DefaultFontFamily, 21.0F)
    Public ReadOnly Font28Bold As Font = New Font(DefaultFontFamily, 21.0F, FontStyle.Bold)
    Public ReadOnly Font28Italic As Font = New Font(DefaultFontFamily, 21.0F, FontStyle.Italic)

    Public ReadOnly Font32 As Font = New Font(DefaultFontFamily, 24.0F)
    Public ReadOnly Font32Bold As Font = New Font(DefaultFontFamily, 24.0F, FontStyle.Bold)
    ''' <summary>
    ''' Font72 follows the same rule: 72 × 0.75 = 54 points.
    ''' </summary>
    Public ReadOnly Font72 As Font = New Font(DefaultFontFamily, 54.0F)
    Public ReadOnly Font72Bold As Font = New Font(DefaultFontFamily, 54.0F, FontStyle.Bold)


    ''' <summary>
    ''' The Fixed fonts pass GraphicsUnit.Pixel, so the number is taken as pixels directly and does
    ''' not scale with display DPI: Font10Fixed is 10 pixels everywhere, matching Font10 (7.5
    ''' points) only at 96 DPI.
    ''' </summary>
    Public ReadOnly Font10Fixed As Font = New Font(DefaultFontFamily, 10.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font10BoldFixed As Font = New Font(DefaultFontFamily, 10.0F, FontStyle.Bold, GraphicsUnit.Pixel)
    Public ReadOnly Font11Fixed As Font = New Font(DefaultFontFamily, 11.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font11BoldFixed As Font = New Font(DefaultFontFamily, 11.0F, FontStyle.Bold, GraphicsUnit.Pixel)
    Public ReadOnly Font12Fixed As Font = New Font(DefaultFontFamily, 12.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font12BoldFixed As Font = New Font(DefaultFontFamily, 12.0F, FontStyle.Bold, GraphicsUnit.Pixel)

    ''' <summary>
    ''' The fixed set skips 13 to 15 pixels, so a size not listed here needs a new field or a Font
    ''' built at the call site.
    ''' </summary>
    Public ReadOnly Font16Fixed As Font = New Font(DefaultFontFamily, 16.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font16BoldFixed As Font = New Font(DefaultFontFamily, 16.0F, FontStyle.Bold, GraphicsUnit.Pixel)

    Public ReadOnly Font17Fixed As Font = New Font(DefaultFontFamily, 17.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font17BoldFixed As Font = New Font(DefaultFontFamily, 17.0F, FontStyle.Bold, GraphicsUnit.Pixel)

    Public ReadOnly Font18Fixed As Font = New Font(DefaultFontFamily, 18.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font18BoldFixed As Font = New Font(DefaultFontFamily, 18.0F, FontStyle.Bold, GraphicsUnit.Pixel)

    Public ReadOnly Font28Fixed As Font = New Font(DefaultFontFamily, 28.0F, GraphicsUnit.Pixel)
    Public ReadOnly Font28BoldFixed As Font = New Font(DefaultFontFamily, 28.0F, FontStyle.Bold, GraphicsUnit.Pixel)
    Public ReadOnly Font28ItalicFixed As Font = New Font(DefaultFontFamily, 28.0F, FontStyle.Italic, GraphicsUnit.Pixel)
End Module
