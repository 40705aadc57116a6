''' <summary>
''' Represents the text style of a subtitle.
''' </summary>
<Serializable>
Public Class SubtitleStyleColors
    Implements IEquatable(Of SubtitleStyleColors)

    ''' <summary>
    ''' Shared default instance whose three colours are left unset; IsEmpty compares against it.
    ''' </summary>
    Public Shared [Empty] As New SubtitleStyleColors

    Public Sub New()
    End Sub

    Public Sub New(textBackColor As Color, textBorderColor As Color, textShadowColor As Color)
        Me.TextBackColor = textBackColor
        Me.TextBorderColor = textBorderColor
        Me.TextShadowColor = textShadowColor
    End Sub

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            ' IsEmpty goes through Equals, so any change to what Equals compares also changes
            ' which instances count as empty.
            Return Me.Equals(Empty)
        End Get
    End Property

    ''' <summary>
    ''' Gets ffmpeg params containing information about border style.
    ''' </summary>
    Public ReadOnly Property ParamsBorderStyle() As String
        Get
            ' A visible back colour puts the text in a box, which takes the outline colour.
            Return If(TextBackColor.A = 0, "BorderStyle=1", "BorderStyle=3,OutlineColour=" & Apowersoft.Media.FFMpeg.FontParam.AssColor(TextBackColor))
        End Get
    End Property

    ''' <summary>
    ''' Gets ffmpeg params containing information about text outline.
    ''' </summary>
    Public ReadOnly Property ParamsOutLine() As String
        Get
            ' Within a box the outline is the box's margin, so its colour stays the box's.
            If TextBackColor.A <> 0 Then Return "Outline=1"
            Return If(TextBorderColor.A = 0, "Outline=0", "Outline=1,OutlineColour=" & Apowersoft.Media.FFMpeg.FontParam.AssColor(TextBorderColor))
        End Get
    End Property

    ''' <summary>
    ''' Gets ffmpeg params containing information about text shadow.
    ''' </summary>
    Public ReadOnly Property ParamsShadow() As String
        Get
            Return If(TextShadowColor.A = 0, "Shadow=0", "Shadow=1,BackColour=" & Apowersoft.Media.FFMpeg.FontParam.AssColor(TextShadowColor))
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the color of the subtitles text background color.
    ''' </summary>
    Public Property TextBackColor() As Color

    ''' <summary>
    ''' Gets or sets the color of the subtitles text outline color.
    ''' </summary>
    Public Property TextBorderColor() As Color

    ''' <summary>
    ''' Gets or sets the color of the subtitles shadow color.
    ''' </summary>
    Public Property TextShadowColor() As Color

#Region "Implement IEquatable"

    ''' <summary>
    ''' Styles are equal when their three colours have the same ARGB values.
    ''' </summary>
    Public Overloads Function Equals(ByVal other As SubtitleStyleColors) As Boolean Implements System.IEquatable(Of SubtitleStyleColors).Equals
        Return other IsNot Nothing AndAlso TextBackColor.ToArgb() = other.TextBackColor.ToArgb() AndAlso
            TextBorderColor.ToArgb() = other.TextBorderColor.ToArgb() AndAlso TextShadowColor.ToArgb() = other.TextShadowColor.ToArgb()
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return Equals(TryCast(obj, SubtitleStyleColors))
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return TextBackColor.ToArgb() Xor (TextBorderColor.ToArgb() << 1) Xor (TextShadowColor.ToArgb() << 2)
    End Function
    Public Shared Operator =(ByVal left As SubtitleStyleColors, ByVal right As SubtitleStyleColors) As Boolean
        Return Object.Equals(left, right)
    End Operator
    Public Shared Operator <>(ByVal left As SubtitleStyleColors, ByVal right As SubtitleStyleColors) As Boolean
        Return Not Object.Equals(left, right)
    End Operator

#End Region

    ''' <summary>
    ''' For convenient logging.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return If(IsEmpty, "None", String.Join(" / ", {TextBackColor, TextBorderColor, TextShadowColor}.Select(Function(c) c.Name).Distinct()))
    End Function

End Class
