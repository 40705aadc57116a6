' Offers subtitle colour styles in a combo box: an empty style first, then one style per palette
' colour. The constructor turns a fixed palette into styles and loads them through the shadowed
' Items property, whose setter refills the base list and whose getter returns a read-only view of
' it; SelectedStyle maps straight onto the base selection.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports Controls.GControl

Public Class ImageComboBoxSubtitleStyles
    Inherits GComboBox(Of SubtitleStyleColors)

#Region "Variables"
    Private ReadOnly _colors As Color()
    Private ReadOnly _stringFormat As StringFormat
    Private ReadOnly _styles As SubtitleStyleColors()()

#End Region

#Region "Constructors"

    Sub New()
        _colors = New Color() {Color.White, Color.Black, Color.Yellow, Color.FromArgb(&HFF, &H71, &HC1, &H73), Color.FromArgb(&HFF, &H8A, &HB5, &HDC), Color.FromArgb(&HFF, &HE1, &H83, &H72), Color.FromArgb(&HFF, &HFC, &HCE, &H7E)}
        ' The row index is unused, so every row is the same: one style per colour, with that
        ' colour passed three times; seven colours give seven identical seven-style rows.
        _styles = Enumerable.Range(0, _colors.Length).Select(Function(i) _colors.Select(Function(color) New SubtitleStyleColors(color, color, color)).ToArray()).ToArray()
        _stringFormat = New StringFormat() With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Far, .Trimming = StringTrimming.Character, .FormatFlags = StringFormatFlags.NoFontFallback}
        ' The plain style first, then one style for each colour.
        Items = New ReadOnlyCollection(Of SubtitleStyleColors)({SubtitleStyleColors.Empty}.Concat(_styles(0)).ToList())
    End Sub

#End Region

    <Localizable(False)>
    <Browsable(False)>
    Public Shadows Property Items As ReadOnlyCollection(Of SubtitleStyleColors)
        Get
            Return New ReadOnlyCollection(Of SubtitleStyleColors)(MyBase.Items)
        End Get
        Set
            ' The base list is read-only as a property, so its content is replaced instead.
            MyBase.Items.Clear()
            ' The incoming list is copied first and then added in order; with the seven-colour
            ' palette the list ends up with eight entries.
            Value.ToList().ForEach(AddressOf MyBase.Items.Add)
        End Set
    End Property

    ''' <summary>
    ''' The style picked in the list.
    ''' </summary>
    Public Property SelectedStyle As SubtitleStyleColors
        Get
            Return SelectedItem
        End Get
        Set(value As SubtitleStyleColors)
            SelectedItem = value
        End Set
    End Property

    Public Property RealPBVisible As Boolean

    Public Property SampleTextColor As Color

    Public Property SampleTextFont As Font

End Class
