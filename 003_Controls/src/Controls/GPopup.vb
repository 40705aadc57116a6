' Hosts an arbitrary control inside a tool-strip drop-down so it can be shown as a popup. The
' public constructor wraps the content in a fixed-size host item. Disposing the content clears the
' reference and disposes the popup. Opening is cancelled once the content is disposed or
' disposing, and after opening the content takes focus. Showing and hiding animations are flag
' values, and SystemDefault is resolved from the system menu animation settings on each visibility
' change. DisplayLocation reads and writes a non-public base field through reflection.
Imports System.ComponentModel

Namespace Controls
Partial Public Class GPopup
    Inherits ToolStripDropDown

#Region "Fields"

    ''' <summary>
    ''' Looked up once for the type; it refers to the base class's non-public instance field named
    ''' displayLocation.
    ''' </summary>
    Private Shared ReadOnly DisplayLocationFieldInfo As System.Reflection.FieldInfo = _
        GetType(ToolStripDropDown).GetField("displayLocation", _
                                            System.Reflection.BindingFlags.NonPublic Or _
                                            System.Reflection.BindingFlags.Instance)

    Private ReadOnly _host As ToolStripControlHost
    Private _content As Control
#End Region

#Region "Custom Properties"
    <DefaultValue(100)> _
    Public Property AnimationDuration As Integer

    Public Property Content As Control
        Get
            Return _content
        End Get
        Set(ByVal value As Control)
            _content = value
        End Set
    End Property

    Public Property DisplayLocation As Point
        Get
            ' The field is read as a nullable point; when it holds no value, the property reports
            ' Point.Empty.
            Dim storedLocation As System.Nullable(Of Point) = CType(DisplayLocationFieldInfo.GetValue(Me), Nullable(Of Point))

            If Not storedLocation.HasValue Then
                Return Point.Empty
            End If

            Return storedLocation.GetValueOrDefault()
        End Get
        Set(ByVal value As Point)
            ' Writes straight into the base field without going through any base member.
            DisplayLocationFieldInfo.SetValue(Me, value)
        End Set
    End Property

    <DefaultValue(PopupAnimations.SystemDefault)> _
    Public Property HidingAnimation As PopupAnimations

    Public ReadOnly Property Host As ToolStripControlHost
        Get
            Return _host
        End Get
    End Property

    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            Return False
        End Get
    End Property

    <DefaultValue(PopupAnimations.SystemDefault)> _
    Public Property ShowingAnimation As PopupAnimations

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Private, so every instance goes through the content constructor, which chains here first for
    ''' defaults, styling and the rounded renderer.
    ''' </summary>
    Private Sub New()
        ShowingAnimation = PopupAnimations.SystemDefault
        HidingAnimation = PopupAnimations.SystemDefault
        AnimationDuration = 100

        InitializeComponent()
        Font = AppCore.Fonts.Font12
        ResizeRedraw = True
        DoubleBuffered = True
        Padding = Padding.Empty
        Margin = Padding.Empty
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.Opaque, False)
        AllowTransparency = True
        Renderer = New PopupRenderer()
    End Sub

    Public Sub New(ByVal content As Control)
        Me.New()
        ' Null content is rejected before any host item is created.
        If content Is Nothing Then
            Throw New ArgumentNullException("content")
        End If

        Me.Content = content

        ' The host copies the content's size once here and becomes the popup's only item.
        _host = New ContentHost(content)

        Items.Add(Host)

        ' Ties the popup's lifetime to the content: when the content is disposed, Content is
        ' cleared and the popup disposes itself.
        AddHandler content.Disposed, Sub()
                                         Me.Content = Nothing
                                         Dispose()
                                     End Sub
    End Sub
#End Region

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        ' The block is entered unless the current transition's animation is None. For example,
        ' showing with ShowingAnimation set to None goes straight to the final base call.
        If (Not Visible OrElse ShowingAnimation <> PopupAnimations.None) AndAlso _
            (Visible OrElse HidingAnimation <> PopupAnimations.None) Then
            Dim animation As PopupAnimations = If(Visible, ShowingAnimation, HidingAnimation)
            ' SystemDefault follows system settings. With menu animation off it becomes None. With
            ' animation on but fade off it becomes Slide with TopToBottom when showing or
            ' BottomToTop when hiding. With fade on it becomes Blend. So a shown popup with
            ' animation on and fade off resolves to Slide Or TopToBottom, which carries the Slide
            ' bit and passes the check below.
            If animation = PopupAnimations.SystemDefault Then
                Dim animate As Boolean = SystemInformation.IsMenuAnimationEnabled
                Dim fade As Boolean = SystemInformation.IsMenuFadeEnabled
                If Not animate Then
                    animation = PopupAnimations.None
                ElseIf Not fade Then
                    animation = PopupAnimations.Slide Or (If((Visible), PopupAnimations.TopToBottom, _
                                                               PopupAnimations.BottomToTop))
                Else
                    animation = PopupAnimations.Blend
                End If
            End If

            ' A value with none of these kinds, such as a direction alone or a resolved None,
            ' calls the base handler and returns.
            If (animation And (PopupAnimations.Center Or PopupAnimations.Slide Or _
                    PopupAnimations.Blend Or PopupAnimations.Roll)) = PopupAnimations.None Then
                MyBase.OnVisibleChanged(e)
                Return
            End If
        End If

        MyBase.OnVisibleChanged(e)
    End Sub

    Private Sub GPopup_Opened(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Opened
        Try

        Catch
        End Try
        ' Moves focus into the content after opening, unless the content cannot take focus or
        ' already holds it.
        If Content.CanFocus AndAlso Not Content.ContainsFocus Then
            Content.Focus()

        End If
    End Sub

    Private Sub GPopup_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Opening
        ' Cancelling here stops a popup from opening around content that is already gone.
        If Me.Content.IsDisposed OrElse Me.Content.Disposing Then
            e.Cancel = True
        End If
    End Sub

    Private Class ContentHost
        Inherits ToolStripControlHost

        Public Sub New(ByVal content As Control, Optional ByVal name As String = Nothing)
            MyBase.New(content, name)
            ' Turning AutoSize off and setting an explicit Size keeps the item at the content's
            ' size at creation, rather than letting the tool strip measure it.
            AutoSize = False
            Font = AppCore.Fonts.Font12
            Padding = Padding.Empty
            Margin = Padding.Empty
            Size = content.Size
        End Sub
    End Class

    Private Class PopupRenderer
        Inherits ToolStripProfessionalRenderer

        Public Sub New()
            ' Rounded edges are the only change from the professional renderer.
            RoundedEdges = True
        End Sub
    End Class

    ''' <summary>
    ''' The low four bits are directions and the higher bits are kinds, so a value combines a kind
    ''' with directions, as in Slide Or TopToBottom. SystemDefault is a marker that OnVisibleChanged
    ''' resolves.
    ''' </summary>
    <Flags> _
    Public Enum PopupAnimations
        None = 0
        LeftToRight = &H1
        RightToLeft = &H2
        TopToBottom = &H4
        BottomToTop = &H8
        Center = &H10
        Slide = &H40000
        Blend = &H80000
        Roll = &H100000
        SystemDefault = &H200000
    End Enum
End Class
End Namespace
