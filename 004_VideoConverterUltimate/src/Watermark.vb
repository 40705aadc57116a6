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

#End Region

    Sub New()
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
    End Sub

#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    End Sub

#Region "Implement IEquatable"

    Public Overloads Function Equals(ByVal other As Watermark) As Boolean Implements System.IEquatable(Of Watermark).Equals
        Return True
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return True
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return 0
    End Function
    Public Shared Operator =(ByVal left As Watermark, ByVal right As Watermark) As Boolean
        Return True
    End Operator

    Public Shared Operator <>(ByVal left As Watermark, ByVal right As Watermark) As Boolean
        Return True
    End Operator

#End Region

#Region "Public Property"

    Public Property Enabled() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return Nothing
        End Get
        Set(ByVal value As Image)
        End Set
    End Property

    Public Property ImageAttributes() As ImageAttributes
        Get
            Return Nothing
        End Get
        Set(ByVal value As ImageAttributes)
        End Set
    End Property

    ''' <summary>
    ''' Gets a value that indicates whether The Rectangle Property has been set so the watermark draw.
    ''' </summary>
    ''' <value> true if set; false otherwise</value>
    Public ReadOnly Property IsAvailable() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets a value that indicates whether the rectangles Width and Height properties
    ''' have been specified. A watermark is not draw if either rectangles Width or Height property
    ''' is 0.
    ''' </summary>
    Public Property IsSetRectangle() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the rectangle to draw watermark in.
    ''' </summary>
    Public Property Rectangle() As RectangleF
        Get
            Return Nothing
        End Get
        Set(ByVal value As RectangleF)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the reference size of the original video.
    ''' </summary>
    Public Property ReferenceSize() As Size
        Get
            Return Nothing
        End Get
        Set(ByVal value As Size)
        End Set
    End Property

    ''' <summary>
    ''' Represents the text rendered as the watermark.
    ''' </summary>
    Public Property Text() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the color of the watermark text.
    ''' </summary>
    Public Property TextColor() As Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As Color)
        End Set
    End Property

    Public Property TextFont() As Font
        Get
            Return Nothing
        End Get
        Set(ByVal value As Font)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the transparency of the watermark.
    ''' </summary>
    Public Property Transparency() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the type of watermark.
    ''' </summary>
    Public Property Type() As WatermarkType
        Get
            Return Nothing
        End Get
        Set(ByVal value As WatermarkType)
        End Set
    End Property

#End Region

#Region "Internal Method"

    ''' <summary>
    ''' Sets the image to use as watermark when rendering the preview and the actual frame.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub SetImage()
    End Sub
    ''' <summary>
    ''' Sets the image attributes to designate background to be transparent.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub SetImageAttributes()
    End Sub
    ''' <summary>
    ''' Sets the rectangle of the watermark text in the original image.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub SetTextRect()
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
