Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.CompilerServices
Imports PublicUntility.Helper
''' <summary>
''' Binary serialization writes every instance field except _imageAttributes. That includes the
''' image and the font.
''' </summary>
<Serializable()> _
Public Class Watermark
    Inherits BindableBase
    Implements IDisposable, IEquatable(Of Watermark)

    Private ReadOnly _guid As Guid

#Region "Field"

    Private _enabled As Boolean
    ''' <summary>
    ''' Image and Font are written and read back with the watermark, so a deserialized copy holds
    ''' its own image and font objects.
    ''' </summary>
    Private _image As Image
    ''' <summary>
    ''' ImageAttributes is marked NonSerialized, so after deserialization this field is Nothing
    ''' until something assigns it again.
    ''' </summary>
    <NonSerialized()> Private _imageAttributes As ImageAttributes
    Private _isSetRectangle As Boolean
    Private _rectangle As RectangleF
    Private _referenceSize As Size
    Private _text As String
    Private _textColor As Color
    Private _textFont As Font

    Private _transparency As Integer
    Private _type As WatermarkType
    ''' <summary>
    ''' The picture file written for a conversion; RemoveTempFiles deletes it.
    ''' </summary>
    <NonSerialized()> Private _tempFile As String

#End Region

    Sub New()
        _guid = Guid.NewGuid()
        _enabled = True
        Me.TextColor = Color.Red
        Me.Transparency = 50
    End Sub

    ''' <summary>
    ''' An image watermark showing the picture in imageFile.
    ''' </summary>
    Sub New(type As WatermarkType, imageFile As String)
        Me.New()
        _type = type
        Using stream As New IO.FileStream(imageFile, IO.FileMode.Open, IO.FileAccess.Read)
            _image = New Bitmap(Drawing.Image.FromStream(stream))
        End Using
    End Sub

    ''' <summary>
    ''' A text watermark for the task's video; name is its text.
    ''' </summary>
    Sub New(name As String, task As TaskItem)
        Me.New()
        _type = WatermarkType.Text
        _text = name
        _referenceSize = task.Chapter.VideoInfo.VideoSize()
        ' The text is a tenth of the frame high until a font is chosen.
        TextFont = New Font(FontFamily.GenericSansSerif, Math.Max(8, _referenceSize.Height \ 10), FontStyle.Bold, GraphicsUnit.Pixel)
    End Sub

#Region "Watermark list"

    ''' <summary>
    ''' Every watermark added with AddToList, so names can be checked across tasks.
    ''' </summary>
    Private Shared ReadOnly AllWatermarks As New List(Of Watermark)

    ''' <summary>
    ''' The text styles offered for text watermarks; "None" is plain text.
    ''' </summary>
    Public Shared ReadOnly Property TextWatermarkStyles As String() = {"None"}

    Public Property TextWatermarkStyleName As String

    ''' <summary>
    ''' The watermark chosen in source; Nothing when none is, also where Mono leaves Position at -1
    ''' with items in the list and Current would throw.
    ''' </summary>
    Friend Shared Function CurrentOf(source As BindingSource) As Watermark
        If source Is Nothing OrElse source.Position < 0 OrElse source.Position >= source.Count Then Return Nothing
        Return TryCast(source.Current, Watermark)
    End Function

    Public Shared Function GetWatermarks() As Watermark()
        SyncLock AllWatermarks
            Return AllWatermarks.ToArray()
        End SyncLock
    End Function

    Public Sub AddToList()
        SyncLock AllWatermarks
            AllWatermarks.Add(Me)
        End SyncLock
    End Sub

    ''' <summary>
    ''' A copy that holds its own image and font objects.
    ''' </summary>
    Public Function CloneSelf() As Watermark
        Dim copy = DirectCast(MemberwiseClone(), Watermark)
        copy._image = If(_image Is Nothing, Nothing, DirectCast(_image.Clone(), Image))
        copy._textFont = If(_textFont Is Nothing, Nothing, DirectCast(_textFont.Clone(), Font))
        Return copy
    End Function

    ''' <summary>
    ''' Deletes the files written for this watermark during a conversion.
    ''' </summary>
    Public Sub RemoveTempFiles()
        If _tempFile IsNot Nothing AndAlso IO.File.Exists(_tempFile) Then IO.File.Delete(_tempFile)
    End Sub

    ''' <summary>
    ''' The watermark as the media task draws it, from a picture file written for it.
    ''' </summary>
    Friend Function ToWatermarkParam() As Zenvitor.Media.FFMpeg.WatermarkParam
        If _tempFile Is Nothing Then _tempFile = IO.Path.Combine(IO.Path.GetTempPath(), _guid.ToString("N") & ".png")
        Image.Save(_tempFile, ImageFormat.Png)
        Return New Zenvitor.Media.FFMpeg.WatermarkParam With {.image_path = _tempFile, .rectangle = Rectangle, .reference_size = ReferenceSize, .transparency = Transparency}
    End Function

#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposing Then Return
        RemoveTempFiles()
        _image?.Dispose()
        _imageAttributes?.Dispose()
    End Sub

#Region "Implement IEquatable"

    ''' <summary>
    ''' A watermark is the same one as its copies (CloneSelf, deserialization), whatever their
    ''' settings.
    ''' </summary>
    Public Overloads Function Equals(ByVal other As Watermark) As Boolean Implements System.IEquatable(Of Watermark).Equals
        Return other IsNot Nothing AndAlso _guid = other._guid
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return Equals(TryCast(obj, Watermark))
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return _guid.GetHashCode()
    End Function
    Public Shared Operator =(ByVal left As Watermark, ByVal right As Watermark) As Boolean
        Return Object.Equals(left, right)
    End Operator

    Public Shared Operator <>(ByVal left As Watermark, ByVal right As Watermark) As Boolean
        Return Not Object.Equals(left, right)
    End Operator

#End Region

#Region "Public Property"

    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal value As Boolean)
            SetProperty(_enabled, value)
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            SetProperty(_image, value)
        End Set
    End Property

    Public Property ImageAttributes() As ImageAttributes
        Get
            If _imageAttributes Is Nothing Then SetImageAttributes()
            Return _imageAttributes
        End Get
        Set(ByVal value As ImageAttributes)
            SetProperty(_imageAttributes, value)
        End Set
    End Property

    ''' <summary>
    ''' Gets a value that indicates whether The Rectangle Property has been set so the watermark draw.
    ''' </summary>
    ''' <value> true if set; false otherwise</value>
    Public ReadOnly Property IsAvailable() As Boolean
        Get
            Return _isSetRectangle AndAlso _image IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets a value that indicates whether the rectangles Width and Height properties
    ''' have been specified. A watermark is not draw if either rectangles Width or Height property
    ''' is 0.
    ''' </summary>
    Public Property IsSetRectangle() As Boolean
        Get
            Return _isSetRectangle
        End Get
        Set(ByVal value As Boolean)
            _isSetRectangle = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the rectangle to draw watermark in.
    ''' </summary>
    Public Property Rectangle() As RectangleF
        Get
            Return _rectangle
        End Get
        Set(ByVal value As RectangleF)
            SetProperty(_rectangle, value)
            IsSetRectangle = value.Width <> 0 AndAlso value.Height <> 0
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the reference size of the original video.
    ''' </summary>
    Public Property ReferenceSize() As Size
        Get
            Return _referenceSize
        End Get
        Set(ByVal value As Size)
            SetProperty(_referenceSize, value)
        End Set
    End Property

    ''' <summary>
    ''' Represents the text rendered as the watermark.
    ''' </summary>
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            If SetProperty(_text, value) Then SetTextRect()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the watermark text.
    ''' </summary>
    Public Property TextColor() As Color
        Get
            Return _textColor
        End Get
        Set(ByVal value As Color)
            If SetProperty(_textColor, value) Then SetImage()
        End Set
    End Property

    Public Property TextFont() As Font
        Get
            Return _textFont
        End Get
        Set(ByVal value As Font)
            If SetProperty(_textFont, value) Then SetTextRect()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the transparency of the watermark.
    ''' </summary>
    Public Property Transparency() As Integer
        Get
            Return _transparency
        End Get
        Set(ByVal value As Integer)
            If SetProperty(_transparency, value) Then SetImageAttributes()
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the type of watermark.
    ''' </summary>
    Public Property Type() As WatermarkType
        Get
            Return _type
        End Get
        Set(ByVal value As WatermarkType)
            SetProperty(_type, value)
        End Set
    End Property

#End Region

#Region "Internal Method"

    ''' <summary>
    ''' Sets the image to use as watermark when rendering the preview and the actual frame.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub SetImage()
        ' An image watermark shows its own picture; a text watermark draws its text.
        If _type <> WatermarkType.Text OrElse _textFont Is Nothing OrElse String.IsNullOrEmpty(_text) OrElse Not _isSetRectangle Then Return
        Dim picture As New Bitmap(CInt(Math.Ceiling(_rectangle.Width)), CInt(Math.Ceiling(_rectangle.Height)))
        Using g = Graphics.FromImage(picture), brush As New SolidBrush(_textColor)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            g.DrawString(_text, _textFont, brush, 0, 0)
        End Using
        Image = picture
    End Sub
    ''' <summary>
    ''' Sets the image attributes to designate background to be transparent.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub SetImageAttributes()
        ' Transparency 0 draws the picture as it is, 100 not at all.
        Dim attributes As New ImageAttributes()
        attributes.SetColorMatrix(New ColorMatrix() With {.Matrix33 = (100 - _transparency) / 100.0F})
        ImageAttributes = attributes
    End Sub
    ''' <summary>
    ''' Sets the rectangle of the watermark text in the original image.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub SetTextRect()
        If _textFont Is Nothing OrElse String.IsNullOrEmpty(_text) Then Return
        Using picture As New Bitmap(1, 1), g = Graphics.FromImage(picture)
            Rectangle = New RectangleF(_rectangle.Location, g.MeasureString(_text, _textFont))
        End Using
        SetImage()
    End Sub

#End Region

#Region "SubTypes"

    ''' <summary>
    ''' Binary serialization stores these underlying numbers, so renumbering would change the
    ''' meaning of saved watermarks. None is 0, so a field of this type that was never assigned
    ''' reads as None.
    ''' </summary>
    Public Enum WatermarkType
        None = 0
        Image = 1
        Text = 2
    End Enum

#End Region

End Class
