Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Public Class LabelRtf
    Inherits RichTextBox

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The label takes its parent's background, so it accepts a transparent BackColor.
    ''' </summary>
    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub


#Region " Win32 API "


#Region " WM_SETFOCUS message "

    ''' <summary>
    ''' The focus message, handled in WndProc.
    ''' </summary>
    Private Const WM_SETFOCUS As Integer = &H7

#End Region

#Region " WM_PAINT message "

    Private Const WM_PAINT As Int32 = &HF
    Private Const SWP_NOSIZE As Int32 = 1
    Private Const SWP_NOZORDER As Int32 = 4
    Private Const SWP_NOACTIVATE As Int32 = &H10

#End Region

#Region " WM_NOTIFY message "

    Private Const WM_NOTIFY As Int32 = &H4E
    Private Const WM_REFLECT As Int32 = &H2000
    Private Const EN_MSGFILTER As Int32 = &H700

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure NMHDR
        Friend hwndFrom As IntPtr
        Friend idFrom As Int32
        Friend code As Int32
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure MSGFILTER
        ''' <summary>
        ''' MSGFILTER starts with NMHDR, so the same pointer can be read both ways.
        ''' </summary>
        Friend nmhdr As NMHDR
        Friend msg As Int32
        Friend wParam As IntPtr
        Friend lParam As IntPtr
    End Structure

#End Region

#Region " GetScrollPos message "

    Private Const SB_HORZ As Int32 = &H0
    Private Const SB_VERT As Int32 = &H1

    <DllImport("user32.dll")> _
    Private Shared Function GetScrollPos(ByVal hWnd As IntPtr, ByVal nBar As Int32) As Int32
    End Function

#End Region

    Private Const WM_MOUSEMOVE As Int32 = &H200

    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function LoadLibrary(ByVal lpFileName As String) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Int32, ByVal y As Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal uFlags As Int32) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="SetFocus")> _
    Private Shared Function SetFocusWindow(ByVal hWnd As IntPtr) As IntPtr
    End Function

#End Region

    ''' <summary>
    ''' Text with formatted runs written as &lt;&lt;|br|Key:value|...&gt;&gt;run&lt;&lt;/br&gt;&gt;; a run
    ''' reads the keys Underline (true or false) and FontColor (#RRGGBB).
    ''' </summary>
    Public WriteOnly Property RichText As String
        Set(value As String)
            Clear()
            value = If(value, "")
            Dim pos As Integer = 0
            For Each m As Match In Regex.Matches(value, "<<\|br\|(.*?)>>(.*?)<</br>>")
                AppendText(value.Substring(pos, m.Index - pos))
                Dim start As Integer = TextLength
                AppendText(m.Groups(2).Value)
                [Select](start, m.Groups(2).Length)
                For Each setting In m.Groups(1).Value.Split("|"c)
                    Dim pair = setting.Split(":"c)
                    If pair.Length <> 2 Then Continue For
                    Select Case pair(0)
                        Case "Underline"
                            If Boolean.Parse(pair(1)) Then SelectionFont = New Font(Font, FontStyle.Underline)
                        Case "FontColor"
                            SelectionColor = ColorTranslator.FromHtml(pair(1))
                    End Select
                Next
                pos = m.Index + m.Length
            Next
            AppendText(value.Substring(pos))
            [Select](0, 0)
        End Set
    End Property

    ''' <summary>
    ''' Gives the window the focus directly, without the default handling of the focus message.
    ''' </summary>
    Private Sub SetFocus()
        SetFocusWindow(Handle)
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            'piece of the rich text box wrapper
            Dim cp As CreateParams = MyBase.CreateParams

            'if we remember correctly something about dll loading order was the reason for LoadLibrary()
            ' Where the library cannot be loaded (Mono has no kernel32 LoadLibrary), the base
            ' rich text box class stays.
            Try
                If LoadLibrary("msftedit.dll") = IntPtr.Zero Then Return cp
            Catch ex As Exception When TypeOf ex Is EntryPointNotFoundException OrElse TypeOf ex Is DllNotFoundException
                Return cp
            End Try
            nativeRichEdit = True
            ' The RICHEDIT50W window class is registered by msftedit.dll, so the library must be
            ' loaded before the handle is created.
            cp.ClassName = "RICHEDIT50W"
            Return cp
        End Get
    End Property

#Region "message handling"

    ''' <summary>
    ''' True once msftedit.dll is loaded; only that native window gets the message handling below.
    ''' </summary>
    Private nativeRichEdit As Boolean

    Protected Overrides Sub WndProc(ByRef m As Message)
        If Not nativeRichEdit Then
            MyBase.WndProc(m)
            Return
        End If
        Select Case m.Msg

            ' The message never reaches the base class, so the default focus handling is skipped.
            Case WM_SETFOCUS
                'Cancel the default behavior, when the control gets focus and make focus on control without scroll
                SetFocus()

            Case WM_PAINT
                'Default behavior for WM_PAINT message
                MyBase.WndProc(m)

                'Imitate SetWindowPos() with undocumented flag SWP_NOSENDCHANGING or'ed to prevent the scrollbars from reappearing
                SetWindowPos(Handle, 0, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOZORDER Or SWP_NOACTIVATE Or 1024)

            ' The reflected WM_NOTIFY equals &H204E.
            Case WM_NOTIFY + WM_REFLECT
                If CType(Marshal.PtrToStructure(m.LParam, GetType(NMHDR)), NMHDR).code = EN_MSGFILTER Then
                    Dim msgfltr As MSGFILTER = CType(Marshal.PtrToStructure(m.LParam, GetType(MSGFILTER)), MSGFILTER)

                    ' The scroll position is saved before default handling and written back
                    ' afterwards. This is skipped only for a mouse move with wParam 1 and lParam
                    ' between 0 and 65535.
                    Dim pt As New Point(GetScrollPos(Handle, SB_HORZ), GetScrollPos(Handle, SB_VERT))

                    'Default behavior
                    MyBase.WndProc(m)

                    'SetScrollPos combined with the preceding
                    If msgfltr.msg <> WM_MOUSEMOVE OrElse msgfltr.wParam <> CType(1, IntPtr) OrElse msgfltr.lParam.ToInt64 < 0 OrElse msgfltr.lParam.ToInt64 > 65535L Then
                        SendMessage(Handle, &H114, New IntPtr((pt.X << 16) Or 4), IntPtr.Zero)
                        SendMessage(Handle, &H115, New IntPtr((pt.Y << 16) Or 4), IntPtr.Zero)
                    End If
                Else
                    ' Other notifications pass through unchanged.
                    MyBase.WndProc(m)
                End If

            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

#End Region

End Class
