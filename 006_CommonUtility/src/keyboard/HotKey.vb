' Registers global hotkeys for one window, keeps a handler for each registration id, and
' dispatches WM_HOTKEY messages to those handlers. Key strings such as "Ctrl+Shift+F5" are split
' into a key and modifier flags, converted to native modifier bits and registered under increasing
' ids. The owning window must pass its messages to HandleMessages, and UnRegisterHotkeys releases
' every stored id on the saved window handle. Keys that fail to register are kept for
' GetFailedKeyNames until the next RegisterHotkeys call.
Imports log4net
Imports PublicUntility.Api
Imports System.Windows.Forms
Namespace keyboard

    Public Module HotkeyHelper
        Private Const WM_HOTKEY As Integer = &H312

        Private ReadOnly Logger As ILog = LogManager.GetLogger(GetType(HotkeyHelper))
        ''' <summary>
        ''' Set by RegisterHotkeys, used for both registering and unregistering, and reset to zero
        ''' by UnRegisterHotkeys.
        ''' </summary>
        Private regWin As IntPtr = IntPtr.Zero
        ''' <summary>
        ''' Next id to hand out. It advances only when a registration succeeds, and
        ''' UnRegisterHotkeys does not reset it, so ids keep rising across re-registrations.
        ''' </summary>
        Private registeredKeyNum As Integer = 1
        Private failedKeyList As New List(Of String)

        Private ReadOnly Property anyRegisterFailed As Boolean
            Get
                Return failedKeyList.Count > 0
            End Get
        End Property

        ''' <summary>
        ''' Maps each registration id to its handler; HandleMessages looks up the id carried by the
        ''' message here.
        ''' </summary>
        Private keyHandlerList As New Dictionary(Of Integer, HotKeyHandler)

        Public Function GetFailedKeyNames() As String
            ' Wraps each failed key string in brackets, for example "[Ctrl+A][Alt+F4]", and
            ' returns "" when none failed.
            Dim s As String = ""
            For i As Integer = 0 To failedKeyList.Count - 1
                s &= "["
                s &= failedKeyList(i)
                s &= "]"
            Next
            Return s
        End Function
        Public Function GetHotkeyFromString(hotkey As String) As Windows.Forms.Keys
            Dim k As Keys = Keys.None

            If String.IsNullOrEmpty(hotkey) Then
                Return k
            End If

            ' Only the text after the last "+" is parsed, so "Ctrl + Alt + F5" becomes "F5"; a "+"
            ' at position 0 is not treated as a separator.
            If hotkey.LastIndexOf("+"c) > 0 Then
                hotkey = hotkey.Remove(0, hotkey.LastIndexOf("+"c) + 1).Trim()
            End If

            Try
                k = CType([Enum].Parse(GetType(Keys), hotkey), Keys)
            Catch ex As Exception
                ' A name that cannot be parsed is logged and None is returned, which RegistHotkey
                ' then rejects.
                Logger.ErrorFormat("can not convert [{0}] to Keys type,error:[{1}]", hotkey, ex.Message)
            End Try
            Return k
        End Function
        Public Function GetHotkeyModifiersFromString(modifiersString As String) As Windows.Forms.Keys
            Dim modifierKeys As Keys = Keys.None
            If Not String.IsNullOrEmpty(modifiersString) Then
                'modifiers 
                If modifiersString.ToLower.Contains("alt") Then
                    modifierKeys = modifierKeys Or Keys.Alt
                End If
                If modifiersString.ToLower.Contains("ctrl") Then
                    modifierKeys = modifierKeys Or Keys.Control
                End If
                If modifiersString.ToLower.Contains("shift") Then
                    modifierKeys = modifierKeys Or Keys.Shift
                End If
                'win key preseed will block other application
                If modifiersString.ToLower.Contains("win") Then
                    ' Win is carried as the key code LWin rather than as a modifier flag;
                    ' RegistHotkey recognises it by masking with Keys.KeyCode.
                    modifierKeys = modifierKeys Or Keys.LWin
                End If
            End If
            Return modifierKeys
        End Function

        Public Function HandleMessages(ByRef m As Message) As Boolean
            If m.Msg <> WM_HOTKEY Then
                Return False
            End If
            SyncLock keyHandlerList
                ' WParam holds the id passed when registering, which is the key into
                ' keyHandlerList.
                Dim id As Integer = CType(m.WParam, Integer)

                If keyHandlerList.ContainsKey(id) AndAlso keyHandlerList(id) IsNot Nothing Then
                    keyHandlerList(id).Invoke()
                End If
            End SyncLock
            ' Returns True for any WM_HOTKEY, even when no handler exists for the id, so the
            ' caller can treat the message as handled.
            Return True
        End Function
        'see shortcut info in msdn http://msdn.microsoft.com/en-us/library/windows/desktop/ms646309(v=vs.85).aspx
        Private Function RegistHotkey(modifiers As Keys, key As Keys, handler As HotKeyHandler) As Boolean
            If key = Keys.None Then
                Return False
            End If

            '        MOD_WIN(0x0008) , 
            '        MOD_ALT        (0x0001) ,
            '        MOD_CONTROL (0x0002) ,
            '        MOD_SHIFT      (0x0004) ,   
            Dim nativeModifiers As UInteger = 0
            'ALT+CTRL 
            If (modifiers And Keys.Alt) > 0 Then
                nativeModifiers = nativeModifiers Or &H1
            End If
            If (modifiers And Keys.Control) > 0 Then
                nativeModifiers = nativeModifiers Or &H2
            End If
            If (modifiers And Keys.Shift) > 0 Then
                nativeModifiers = nativeModifiers Or &H4
            End If
            'win key preseed will block other application
            If (modifiers And Keys.KeyCode) = Keys.LWin OrElse (modifiers And Keys.KeyCode) = Keys.RWin Then
                nativeModifiers = nativeModifiers Or &H8
            End If


            ' The key value is passed as the virtual-key code. On failure no handler is stored and
            ' the id is not used up.
            If Not User32.RegisterHotKey(regWin, registeredKeyNum, nativeModifiers, CUInt(key)) Then
                Logger.WarnFormat("can not register key [{0}] [{1}]", modifiers, key)
                Return False
            End If

            Logger.DebugFormat("succeed register key [{0}] [{1}] [{2}]", regWin.ToString(), nativeModifiers.ToString(), key.ToString())
            keyHandlerList.Add(registeredKeyNum, handler)
            registeredKeyNum += 1
            Return True
        End Function

        ' <summary>
        ' Registers hotkeys with custom event handlers.
        ' </summary>
        ' <param name="hwnd">The window handler where the WM_HOTKEY messages will be sent to.</param>
        ' <param name="hotkeyInfoList">The collection with name and key combination (and handlers) of all hotkeys to be registered.</param>
        ' <returns>True if all succeeded, otherwise false; the failed keys are kept for GetFailedKeyNames.</returns>
        Public Function RegisterHotkeys(hwnd As IntPtr, hotkeyInfoList As List(Of HotkeyInfo)) As Boolean
            ' The window handle is saved for later unregistering, and failures from an earlier
            ' call are dropped.
            regWin = hwnd
            'register system hotkey
            failedKeyList.Clear()
            Dim registerResult As Boolean = True
            For Each info As HotkeyInfo In hotkeyInfoList
                ' An empty entry or "None" means no hotkey is assigned, so it is neither
                ' registered nor counted as a failure.
                If String.IsNullOrEmpty(info.Key) OrElse info.Key = "None" Then
                    Continue For
                End If
                Try
                    ' Both parsers read the same Key string, one for the key and one for the
                    ' modifiers.
                    If RegistHotkey(GetHotkeyModifiersFromString(info.Key), GetHotkeyFromString(info.Key), info.Handler) Then
                        info.registeredOK = True
                    Else
                        failedKeyList.Add(info.Key)
                        registerResult = False
                        info.registeredOK = False
                    End If
                Catch ex As Exception
                    ' An exception is only logged here; this entry's registeredOK, the failure
                    ' list and the returned result are left unchanged.
                    Logger.ErrorFormat("unknow exception when register key [{0}] error [{1}]", info.Key, ex.Message)
                End Try
            Next


            Return registerResult
        End Function


        Public Sub UnRegisterHotkeys()
            Try
                For Each kvp As KeyValuePair(Of Integer, HotKeyHandler) In keyHandlerList
                    ' Return values are not checked, and the map is cleared afterwards in every
                    ' case.
                    User32.UnregisterHotKey(regWin, kvp.Key)
                Next
            Catch ex As Exception
                Logger.ErrorFormat("unknow exception when unregister key [" & ex.Message)
            End Try
            keyHandlerList.Clear()
            regWin = IntPtr.Zero
        End Sub
    End Module
    Public Class HotkeyInfo
        ''' <summary>
        ''' Set by RegisterHotkeys to record whether this entry's key was registered.
        ''' </summary>
        Public registeredOK As Boolean
        Public Property Handler As HotKeyHandler
        ''' <summary>
        ''' A combined string such as "Ctrl+Alt+K" that both the key parser and the modifier parser
        ''' read.
        ''' </summary>
        Public Property Key As String
        Public Property Name As String
        Public Property ShowingText As String
        Public Sub New(name As String, showingText As String, key As String, handler As HotKeyHandler)
            Me.Name = name
            Me.ShowingText = showingText
            Me.Key = key
            Me.Handler = handler
        End Sub
    End Class
End Namespace
