' Runs the main window's life cycle: licence state, activation, closing and a global hotkey.
' CheckLicense reads the registration status and the saved licence, marks AppInfo as registered or
' trial, and redraws the form. ActivateMe shows the window maximized and runs that check without a
' trial warning. The close button either hides the window to the tray or goes through AppExit,
' which asks for confirmation depending on DirectExiting. OnLoad registers the hotkey, and WndProc
' lets the hotkey helper see each message first.
Partial Public Class FormMainApp
    ''' <summary>
    ''' When True, AppExit skips the confirmation. OnCloseButtonClicked overwrites it on each click,
    ''' and DirectExit sets it back to True.
    ''' </summary>
    Protected Property DirectExiting As Boolean = True
    Private log As log4net.ILog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Dim tpl = ConvertUtility.DecodeLic
        With Me
            .AllowDrop = True
            .MinimumSize = New Size(998, 502)
            log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        End With
    End Sub

    Protected Sub CheckLicense(Optional ByVal ShowTrialWarn As Boolean = False)
        Dim licManager = LicenseManager.GetInstance
        Dim licStatus = licManager.CheckStatus(ShowTrialWarn)
        Me.RegStatus = licStatus
        Me.LoadMyLicense()
        ' The trial reminder opens only when ShowTrialWarn is True and the status is anything
        ' other than Activated, after the trial state is applied.
        Select Case licStatus
            Case TrialReg.Enumerations.EnumRegStatus.Activated
                Me.SetRegisteredStatus()
            Case Else
                Me.SetTrialStatus()
                If ShowTrialWarn Then FormTrialReminder.TrialWarn(Me)
        End Select
        ' Bitness is recorded on every check, whatever the status.
        Me.SetBitVersion()
    End Sub
    ''' <summary>
    ''' The registration status found by the last licence check.
    ''' </summary>
    Protected Property RegStatus As TrialReg.Enumerations.EnumRegStatus

    ''' <summary>
    ''' The saved licence as the last licence check read it; Nothing when there is none.
    ''' </summary>
    Protected Property License As String

    ''' <summary>
    ''' 32 or 64: the bitness of the running program.
    ''' </summary>
    Protected Property BitVersion As Integer

    Protected Sub LoadMyLicense()
        Me.License = ConvertUtility.DecodeLic()
    End Sub

    Protected Sub SetRegisteredStatus()
        AppInfo.IsRegistered = True
        AppInfo.IsTrial = False
        Me.Invalidate()
    End Sub

    Protected Sub SetTrialStatus()
        AppInfo.IsRegistered = False
        AppInfo.IsTrial = True
        Me.Invalidate()
    End Sub

    Protected Sub SetBitVersion()
        Me.BitVersion = If(Environment.Is64BitProcess, 64, 32)
    End Sub

    Protected Friend Sub ActivateMe()
        Try
            ' The form shows, maximizes and refreshes its licence state only when no other
            ' activation window is open, and the tab control stays hidden.
            If Not ActivateOnce.IsActOpen Then
                Me.Show()

                Me.WindowState = FormWindowState.Maximized

                Me.tabctrlMain.Visible = False
                Me.CheckLicense(False)

                Me.lbTitle.Text = Xdoc.Lang.AppName
                Me.BringToFront()
            Else
                '当第二个实例的开启试图
            End If
            ' Low power mode runs in both branches, so it can minimize and hide the window right
            ' after it was shown.
            If Me.usrCtlTopMenu.CheckBoxIsActivated(XMenukey.XCheckboxAct.btnLowPowerMode) Then
                Me.WindowState = FormWindowState.Minimized
                Me.Hide()
            End If
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
    Protected Sub AppExit()
        Try
            ' The user is asked only when DirectExiting is False, and Cancel leaves the form open.
            If Not Me.DirectExiting Then
                Dim answer = FormMsgBox.Show(Me, Xdoc.Lang.Msg_sureexit, Xdoc.Lang.AppName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If answer = DialogResult.OK Then
                    Me.DirectExit()
                End If
            Else
                Me.DirectExit()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Protected Sub AppHideToTray()
        ' Hiding to tray happens only when CloseToTray is set; the tray icon shows the window again.
        If Not AppSettings.CloseToTray Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The close button hides the window to the tray when CloseToTray is set; otherwise it exits,
    ''' asking first when ConfirmOnClose is set.
    ''' </summary>
    Protected Overrides Sub OnCloseButtonClicked()
        If AppSettings.CloseToTray Then
            Me.AppHideToTray()
        Else
            Me.DirectExiting = Not AppSettings.ConfirmOnClose
            Me.AppExit()
        End If
    End Sub
    Protected Sub DirectExit()
        ' DirectExiting is set before Close, so it already reads True while the form closes.
        Me.DirectExiting = True
        Me.Close()
    End Sub
    Protected Sub CenterScreen()
        Dim screenWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim usableHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 80 '80 Width of Taskbar
        ' With a 1920 by 1080 screen and a 998 by 502 form, left is (1920-998)/2 = 461 and top is
        ' (1000-502)/2 = 249. Negative results clamp to 0, so a form larger than the screen starts
        ' at its top-left corner.
        Dim left = (screenWidth - Me.Width) / 2
        Dim top = (usableHeight - Me.Height) / 2

        If left < 0 Then left = 0
        If top < 0 Then top = 0
        Me.Left = left
        Me.Top = top
    End Sub
    ''' <summary>
    ''' WM_HOTKEY goes to the handler of the hotkey that RegisterHotkey registered.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' A message that HandleMessages consumes, shown by a True result, never reaches the base
        ' procedure.
        If Not CommonUtility.keyboard.HotkeyHelper.HandleMessages(m) Then MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' New Boolean is a throwaway False passed by reference, so a failed registration here is
        ' not reported anywhere.
        Me.RegisterHotkey(New Boolean, AppSettings.EnableHotkey)
    End Sub

    ''' <summary>
    ''' needSetHotkey is only ever set to True on failure and is never cleared, so callers should
    ''' pass False in.
    ''' </summary>
    Protected Sub RegisterHotkey(ByRef needSetHotkey As Boolean, ByVal userSetting As Boolean)
        Dim mkey As Integer
        If Not userSetting Then
            ' Without a user setting, the fixed key code is tried with shift, then with ctrl and
            ' shift, then with alt, ctrl and shift. It stops at the first combination that
            ' registers.
            mkey = 29
            If Not Core.RegisterGlobalHotKey(mkey, Me.Handle, False, False, True) Then
                If Not Core.RegisterGlobalHotKey(mkey, Me.Handle, False, True, True) Then
                    If Core.RegisterGlobalHotKey(mkey, Me.Handle, True, True, True) Then
                    Else
                        '"注册热键失败，点击设置里设置新热键"
                        needSetHotkey = True

                    End If
                End If
            End If
        Else
            Try
                ' The key and modifiers come from AppSettings, and any exception while reading or
                ' converting them counts as a failed registration.
                Dim ky = CType(AppSettings.HotkeyKey, System.Windows.Forms.Keys)
                mkey = ky
                Dim alt = AppSettings.HotkeyAlt
                Dim ctrl = AppSettings.HotkeyCtrl
                Dim shf = AppSettings.HotkeyShift
                If Not Core.RegisterGlobalHotKey(mkey, Me.Handle, alt, ctrl, shf) Then
                    '"注册热键失败，点击设置里设置新热键"
                    needSetHotkey = True
                End If
            Catch ex As Exception
                needSetHotkey = True
            End Try

        End If
    End Sub

End Class
