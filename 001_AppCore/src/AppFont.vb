' Builds one shared set of Windows Forms fonts in a face chosen by the language setting.
' UpdateFonts maps AppSettingsLanguage to a family name and rebuilds each size and style property
' through ChangeFontIfNecessary. That helper swaps in the system caption font's family when
' AppSettingUseSystemFont is on or the named font cannot be created. Set the two settings first,
' then call UpdateFonts so the properties reflect them.
Imports log4net

Public Module AppFont

    ' SETTINGS

    Public Property AppSettingsLanguage As String
    Public Property AppSettingUseSystemFont As Boolean

    ' FONTS --------------------------

    Public Property FixedFont11 As Font
    Public Property FixedFont12 As Font
    Public Property FixedFont13 As Font

    Public Property Font11 As Font
    Public Property Font11Underline As Font

    Public Property Font12 As Font
    Public Property Font12Bold As Font
    Public Property Font12Italic As Font
    Public Property Font12Underline As Font

    Public Property Font13 As Font
    Public Property Font13Bold As Font

    Public Property Font14 As Font
    Public Property Font14Italic As Font
    Public Property Font14Bold As Font

    Public Property Font15 As Font
    Public Property Font15Bold As Font

    Public Property Font16 As Font
    Public Property Font16Bold As Font

    Public Property Font17Bold As Font

    Public Property Font18 As Font
    Public Property Font18Bold As Font

    Public Property Font20Bold As Font

    Public Property Font22Bold As Font

    Public Property Font24 As Font
    Public Property Font24Bold As Font

    Public Property Font30 As Font

    Public Property Font32 As Font

    ''' <summary>
    ''' Fixed Arial 8pt that UpdateFonts never rebuilds, so it ignores both language and the
    ''' system-font setting.
    ''' </summary>
    Public Property Font8 As Font = New Font("Arial", 8)

    Dim _logger As ILog = LogManager.GetLogger(GetType(AppFont))

    Private _currentFontName As String = ""

    ''' <summary>
    ''' A module constructor runs on first access to any member, including the two setting setters.
    ''' The first build therefore sees AppSettingsLanguage as Nothing, which falls to Tahoma, so
    ''' call UpdateFonts again after assigning settings.
    ''' </summary>
    Sub New()
        UpdateFonts()
    End Sub

    ''' <summary>
    ''' Only the family can change; size, style and unit always stay as requested. For example,
    ''' ("Tahoma", 9, Bold) yields Tahoma 9pt bold, or the caption family at 9pt bold when the
    ''' system-font setting is on.
    ''' </summary>
    Private Function ChangeFontIfNecessary(
            name As String,
            Optional size As Single = 10, _
            Optional style As Drawing.FontStyle = Drawing.FontStyle.Regular,
            Optional unit As Drawing.GraphicsUnit = Drawing.GraphicsUnit.Point) As Font

        Try
            If Not AppSettingUseSystemFont Then
                Return New Font(name, size, style, unit)
            End If
        Catch ex As Exception
            ' The error is logged rather than rethrown, so callers still get the fallback font
            ' below instead of an exception.
            _logger.WarnFormat("Could not create font '{0}' with size '{1}', style '{2}' and unit '{3}', error: {4}", name, size, style.ToString(), unit.ToString(), ex.Message)
        End Try
        Return New Font(Drawing.SystemFonts.CaptionFont.FontFamily, size, style, unit)

    End Function

    Private Function GetCurrentFont() As String
        ' Matching is exact, so "es-MX", Nothing or any unlisted code falls to Case Else and gets
        ' Tahoma.
        Select Case AppSettingsLanguage
            Case "es-AR", "es"
                Return "Dialog"
            Case "he"
                Return "Arial"
            Case Else
                Return "Tahoma"
        End Select
    End Function

    Public Sub UpdateFonts()

        Dim current As String = GetCurrentFont()

        If Not String.IsNullOrEmpty(_currentFontName) AndAlso _currentFontName = current Then
            ' Don't update fonts if there is no language change
            Return
        End If

        ' The number in each property name is roughly the pixel height at 96 DPI, where one point
        ' is 4/3 pixel: Font12 is 9pt × 4/3 = 12, Font24 is 18pt × 4/3 = 24.
        Font11 = ChangeFontIfNecessary(current, 8)
        Font11Underline = ChangeFontIfNecessary(current, 8, Drawing.FontStyle.Underline)

        Font12 = ChangeFontIfNecessary(current, 9)
        Font12Bold = ChangeFontIfNecessary(current, 9, Drawing.FontStyle.Bold)
        Font12Italic = ChangeFontIfNecessary(current, 9, Drawing.FontStyle.Italic)
        Font12Underline = ChangeFontIfNecessary(current, 9, Drawing.FontStyle.Underline)

        Font13 = ChangeFontIfNecessary(current, 10)
        Font13Bold = ChangeFontIfNecessary(current, 10, Drawing.FontStyle.Bold)

        Font14 = ChangeFontIfNecessary(current, 10.5)
        Font14Italic = ChangeFontIfNecessary(current, 10.5, Drawing.FontStyle.Italic)
        Font14Bold = ChangeFontIfNecessary(current, 10.5, Drawing.FontStyle.Bold)

        Font15 = ChangeFontIfNecessary(current, 11.25)
        Font15Bold = ChangeFontIfNecessary(current, 11.25, Drawing.FontStyle.Bold)

        Font16 = ChangeFontIfNecessary(current, 12)
        Font16Bold = ChangeFontIfNecessary(current, 12, Drawing.FontStyle.Bold)

        Font17Bold = ChangeFontIfNecessary(current, 12.75, Drawing.FontStyle.Bold)

        Font18 = ChangeFontIfNecessary(current, 13.5)
        Font18Bold = ChangeFontIfNecessary(current, 13.5, Drawing.FontStyle.Bold)

        Font20Bold = ChangeFontIfNecessary(current, 15, Drawing.FontStyle.Bold)

        Font22Bold = ChangeFontIfNecessary(current, 16, Drawing.FontStyle.Bold)

        Font24 = ChangeFontIfNecessary(current, 18)
        Font24Bold = ChangeFontIfNecessary(current, 18, Drawing.FontStyle.Bold)

        Font30 = ChangeFontIfNecessary(current, 22.5)

        Font32 = ChangeFontIfNecessary(current, 24)

        ' ----

        FixedFont11 = ChangeFontIfNecessary(current, 11, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Pixel)
        ' These use GraphicsUnit.Pixel, so FixedFont12 stays 12 pixels whatever the display DPI,
        ' while Font12 is 9 points and grows with DPI.
        FixedFont12 = ChangeFontIfNecessary(current, 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Pixel)
        FixedFont13 = ChangeFontIfNecessary(current, 13, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Pixel)

    End Sub

End Module
