' A text box that draws its own one-pixel border in BorderColor, or shows no border when
' BorderColor is Color.Empty. Three members must agree on that choice. CreateParams sets the
' window style when the handle is created, WndProc paints the rectangle after the base non-client
' paint, and each WM_PAINT switches BorderStyle to match. The control also uses an arrow cursor by
' default, takes focus on mouse down, and always reports focus cues.
Imports System.ComponentModel
Imports System.ComponentModel.Design

Partial Public Class GTextBox

#Region " Property "

    ''' <summary>
    ''' Color.Empty is the "no border" value that CreateParams and WndProc test for.
    ''' </summary>
    Private _BorderColor As System.Drawing.Color = Color.Empty
    <BindableAttribute(True), CategoryAttribute("Appearance"), DefaultValue(GetType(Color), "")> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            ' Invalidate leads to WM_PAINT, where WndProc brings BorderStyle in line with the new
            ' color.
            Invalidate()
        End Set
    End Property

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get

            Const WS_CAPTION As Integer = &HC00000
            Const WS_BORDER As Integer = &H800000
            Const WS_EX_CLIENTEDGE As Integer = &H200

            Dim cp As CreateParams = MyBase.CreateParams

            ' With no border color, the caption and client-edge bits are cleared so Windows draws
            ' no frame. Otherwise the client edge is added, which reserves the non-client area
            ' that WM_NCPAINT draws over.
            If Me._BorderColor.Equals(Color.Empty) Then
                cp.Style = cp.Style And Not WS_CAPTION
                cp.ExStyle = cp.ExStyle And Not WS_EX_CLIENTEDGE
            Else
                cp.ExStyle = cp.ExStyle Or WS_EX_CLIENTEDGE
            End If

            Return cp

        End Get
    End Property

    Private _CursorDefault As Cursor
    Public Property CursorDefault() As Cursor
        Get
            Return _CursorDefault
        End Get
        Set(ByVal value As Cursor)
            _CursorDefault = value
        End Set
    End Property

    ''' <summary>
    ''' This returns the stored cursor in place of the text box's usual one. The constructor sets it
    ''' to Arrow, and setting CursorDefault changes it.
    ''' </summary>
    Protected Overrides ReadOnly Property DefaultCursor() As Cursor
        Get
            Return _CursorDefault
        End Get
    End Property

    Private _ExStyleTransparent As Boolean = True
    Public Property ExStyleTransparent() As Boolean
        Get
            Return _ExStyleTransparent
        End Get
        Set(ByVal value As Boolean)
            _ExStyleTransparent = value
        End Set
    End Property

    ''' <summary>
    ''' Returning True makes focus cues show whether the user works by mouse or by keyboard.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowFocusCues() As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        _CursorDefault = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' The override has an empty body, so the base OnGotFocus never runs and GotFocus handlers
    ''' attached to this control are not raised.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' The base runs first so MouseDown handlers fire, and then the control takes focus explicitly.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the skin image of the input box as the background image.
    ''' </summary>
    Public Sub SetSkinImage(ByVal skin As Image)
        Me.BackgroundImage = skin
    End Sub

    Public Shadows Sub PerformClick()

    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)

        Const WM_PAINT As Integer = &HF
        Const WM_NCPAINT As Integer = &H85

        ' The base handles the message first, so the border drawn below lands on top of the
        ' system's painting.
        MyBase.WndProc(m)

        Select Case m.Msg

            Case WM_NCPAINT 'Border

                If Not Me._BorderColor.Equals(Color.Empty) Then
                    Using g As Graphics = Graphics.FromHwnd(Me.Handle), p As New Pen(Me._BorderColor, 1)
                        ' The width and height are reduced by one because a one-pixel pen covers
                        ' width plus one pixels. For a 100x20 box this draws from 0,0 to 99,19 and
                        ' stays inside the bounds.
                        g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
                    End Using
                End If

            Case WM_PAINT 'Text

                If Me._BorderColor.Equals(Color.Empty) Then
                    Me.BorderStyle = BorderStyle.None
                Else
                    Me.BorderStyle = BorderStyle.FixedSingle
                End If

        End Select

    End Sub


End Class
