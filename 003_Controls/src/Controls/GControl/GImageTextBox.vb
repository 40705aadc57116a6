' Extends the WinForms TextBox with an optional one-pixel border in a chosen color, an optional
' transparent extended window style, a replaceable default cursor and a caret hidden while
' read-only. Style bits are applied in CreateParams when the window handle is created. WndProc
' runs the base handler first and then adjusts two messages: one gets a forced result when
' transparent, and the other draws the border over the window DC when BorderStyle is FixedSingle.
Imports System.ComponentModel

Namespace Controls.GControl
    Public Class GImageTextBox
        Inherits TextBox

#Region "Custom Property"

        <Category("Appearance"), DefaultValue(GetType(Color), ""), Bindable(True)> _
        Public Property BorderColor As Color

        ''' <summary>
        ''' Read when the window handle is created. The fixed style bits are always ORed in, and the
        ''' extended bit is added only at run time with ExStyleTransparent set, so changing that
        ''' property later has no effect here until the handle is recreated.
        ''' </summary>
        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp As CreateParams = MyBase.CreateParams
                cp.Style = cp.Style Or 100663296
                If Not DesignMode AndAlso ExStyleTransparent Then
                    cp.ExStyle = cp.ExStyle Or 32
                End If
                Return cp
            End Get
        End Property

        Private _cursorDefault As Cursor

        ''' <summary>
        ''' Gets or sets the default <see cref="Cursor"/> for the control.
        ''' </summary>
        Public Property CursorDefault As Cursor
            Get
                Return _cursorDefault
            End Get
            Set(ByVal value As Cursor)
                _cursorDefault = value
            End Set
        End Property

        Protected Overrides ReadOnly Property DefaultCursor As Cursor
            Get
                ' Falls back to the base cursor while CursorDefault is Nothing.
                Return If(CursorDefault, MyBase.DefaultCursor)
            End Get
        End Property

        Private _exStyleTransparent As Boolean

        ''' <summary>
        ''' WndProc also reads this on each message, so message 132 follows the current value even
        ''' before the handle is recreated.
        ''' </summary>
        Public Property ExStyleTransparent As Boolean
            Get
                Return _exStyleTransparent
            End Get
            Set(value As Boolean)
                _exStyleTransparent = value
            End Set
        End Property


#End Region

        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub New()
            InitializeComponent()
            Font = AppCore.AppFont.Font12
            ResizeRedraw = True
            DoubleBuffered = True
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Opaque, False)

        End Sub

        ''' <summary>
        ''' While ReadOnly, the caret is hidden whenever focus arrives. HandleRef keeps the control
        ''' reachable for the duration of the native call.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
            MyBase.OnGotFocus(e)
            If Me.ReadOnly Then
                PublicUntility.Api.NativeMethods.HideCaret(New System.Runtime.InteropServices.HandleRef(Me, Handle))
            End If
        End Sub

        ''' <summary>
        ''' While ReadOnly, the caret is hidden again on each mouse press, not only when focus
        ''' enters.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Me.ReadOnly Then
                PublicUntility.Api.NativeMethods.HideCaret(New System.Runtime.InteropServices.HandleRef(Me, Handle))
            End If
        End Sub

        ''' <summary>
        ''' Raises Click from code without any mouse input.
        ''' </summary>
        Public Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The base handler runs first, so the cases below only override its result or paint on top
        ''' of what it drew.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            Select Case m.Msg
                Case 132
                    ' Replaces the result set by the base handler with -1, but only at run time
                    ' with ExStyleTransparent set.
                    If (Not DesignMode AndAlso ExStyleTransparent) Then m.Result = New IntPtr(-1)
                    Exit Select
                Case 15
                    If BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle Then

                        ' The window DC covers the whole window, so the rectangle below starts at
                        ' the window's top-left corner.
                        Dim hd As IntPtr = PublicUntility.Api.NativeMethods.GetWindowDC(m.HWnd)

                        ' When no DC is returned, nothing is drawn and the base handler's result
                        ' stands.
                        If hd <> IntPtr.Zero Then
                            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHdc(hd)
                                Dim rc As PublicUntility.Api.NativeMethods.RECT = New PublicUntility.Api.NativeMethods.RECT
                                PublicUntility.Api.NativeMethods.GetClientRect(m.HWnd, rc)
                                Using p As New Pen(BorderColor)
                                    ' Width and height shrink by one because DrawRectangle's pen
                                    ' reaches one pixel past them. A 100 by 20 client area gives a
                                    ' rectangle from 0,0 to 99,19, which stays inside the bounds.
                                    g.DrawRectangle(p, _
                                                    New Rectangle(rc.Left, rc.Top, rc.Width - 1, rc.Height - 1))
                                End Using
                            End Using
                            ' Runs only after the Graphics wrapping the DC has been disposed, so
                            ' the DC is not released while it is still in use.
                            PublicUntility.Api.NativeMethods.ReleaseDC(m.HWnd, hd)
                            m.Result = IntPtr.Zero
                        End If
                    End If
                    Exit Select
            End Select
        End Sub
    End Class
End Namespace
