' Main window of the converter, created once through a lazily built singleton whose constructor
' adds the convert page, records it with its status bar and navigation item in a lookup keyed by
' page index, and shows it. The window passes its load, shown, closing and closed events on to
' every page in that lookup. Switching pages hides all of them before revealing the one asked for.
' Shared members let other code close, show or hide the window and count down finished
' conversions, while menu handlers open modal dialogs or refresh the localized texts.
Imports VideoConverterUltimate.FormMainApp
Imports System.Runtime.InteropServices
Imports com.zenvitor.mvc.resource
Imports log4net
Imports VideoConverterUltimate.LanguageSettings
Imports VideoConverterUltimate.ConverterManager
Imports PublicUntility
Imports CommonUtility
Imports CommonUtility.Utility
Imports log4net.Config
Imports VideoConverterUltimate.Settings
Imports System.Threading
Public Class FormMain
    Inherits FormMainApp

    ''' <summary>
    ''' Groups a page with its status bar and navigation item so ShowTabPage can hide or show the
    ''' three together.
    ''' </summary>
    Private Class PageCtrls
        Public Property Page As MainTabPage
        Public Property Statusbar As Control
        Public Property Ni As NavigationItem
    End Class
    Private log As ILog

    ''' <summary>
    ''' Built on the first read of Instance; taking the lock on mutex first keeps two threads from
    ''' each constructing a window.
    ''' </summary>
    Private Shared instance_ As FormMain = Nothing
    Private Shared mutex As Object = New Object
    Public Shared ReadOnly Property Instance As FormMain
        Get
            SyncLock mutex
                If instance_ Is Nothing Then
                    instance_ = New FormMain
                End If
            End SyncLock
            Return instance_
        End Get
    End Property

    Public Enum MainPageIndex
        Convert
    End Enum

    Private Sub New()

        InitializeComponent()

        log = LogManager.GetLogger(GetType(FormMain))

        Me.SetText(str9.Att_Main_Window_Title)

        ' The convert page reports to this window's status bar and is the page shown first.
        ctp = New ConvertTabPage With {.ConvertStatusBar = Me.ConvertStatusBar}
        Me.pnlContent.Controls.Add(ctp)
        ' LoadTabPages reads ctp and its status bar, so the page must exist first; ShowTabPage
        ' then indexes the lookup that LoadTabPages fills, which throws KeyNotFoundException if it
        ' runs earlier.
        LoadTabPages()
        ShowTabPage(MainPageIndex.Convert)


    End Sub

    ''' <summary>
    ''' Filled only by LoadTabPages and holding just the Convert entry, so every loop over its
    ''' values reaches the convert page alone.
    ''' </summary>
    Private tabPageCtrls As Dictionary(Of MainPageIndex, PageCtrls)

    ''' <summary>
    ''' Sets the window title, which the header shows.
    ''' </summary>
    Private Sub SetText(ByVal text As String)
        Me.Text = text
        Me.Invalidate()
    End Sub

    Private Sub LoadSkins()
    End Sub

    
    ''' <summary>
    ''' Layout and texts are set after the base class has raised Load, and the pages are told last,
    ''' once the labels are final.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        UpdateLayout()
         
        UpdateLanguage()

        For Each pc In tabPageCtrls.Values
            pc.Page.OnFormLoad()
        Next
    End Sub

    ''' <summary>
    ''' The pages hear of the window's closing, unless it is cancelled, and of its close. The tray
    ''' icon goes with the window: under Mono one left to the finalizer ends the program with an error.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' A cancelled close leaves the pages uninformed and the tray icon in place, since the
        ' window stays open.
        If e.Cancel Then Return
        For Each pc In tabPageCtrls.Values
            pc.Page.OnFormClosing()
        Next
        notifyIcon.Visible = False
        notifyIcon.Dispose()
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        For Each pc In tabPageCtrls.Values
            pc.Page.OnFormClosed()
        Next
    End Sub

    Private Sub UpdateLanguage()

        tab_convert.Text = LanguageSettings.UpdateConvertTabLang(tab_convert.Text)

        Me.tab_download.Text = LanguageSettings.UpdateDownloadTabLang(Me.tab_download.Text)


        Me.SetText(str9.Att_Main_Window_Title)

        Me.miAbout.Text = cc7.Att_menu_about

        Me.miFAQ.Text = str42.Menu_faq
        Me.miHelp.Text = str43.Menu_help
        Me.miSupport.Text = str44.Menu_support
        Me.miFeedback.Text = str45.Menu_feedback

        Me.miRegister.Text = str60.Att_menu_register
        Me.miUpdate.Text = str24.Name_miUpdate

        Me.ConvertStatusBar.UpdateLanguage()

    End Sub

    Private ctp As ConvertTabPage
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        log.Info("Form Main Window Shown")
        For Each pc In tabPageCtrls.Values
            pc.Page.OnFormShown()
        Next

#If DEBUG Then
        
        ' Debug builds append a marker to the title, so "Title" becomes "Title - Debug"; a later
        ' UpdateLanguage call resets it through SetText.
        Me.Text = String.Format("{0} - {1}", Me.Text, "Debug")
#End If

    End Sub

    Private Sub UpdateLayout()
     
    End Sub

    Private Sub LoadTabPages()

        tabPageCtrls = New Dictionary(Of MainPageIndex, PageCtrls)

        Dim pc As PageCtrls

        BindNavigationItemEvents()

        pc = New PageCtrls
        pc.Page = ctp
        pc.Statusbar = ctp.ConvertStatusBar
        pc.Ni = Me.tab_convert
        Me.tabPageCtrls.Add(MainPageIndex.Convert, pc)

         
        ctp.Dock = DockStyle.Fill
         

    End Sub
      
    
    ''' <summary>
    ''' Hides every page, status bar and tab first, then shows one. Convert also shows and resets
    ''' its status bar, and other indexes in the lookup show without one. For an index missing from
    ''' the lookup, pc still holds the loop's last entry, so that page is shown again.
    ''' </summary>
    Public Sub ShowTabPage(pageIndexToShow As MainPageIndex)

        Dim pc As PageCtrls

        For Each kv As KeyValuePair(Of MainPageIndex, PageCtrls) In Me.tabPageCtrls
            pc = kv.Value
            pc.Page.Visible = False
            pc.Statusbar.Visible = False

            pc.Ni.NTabControl.SelectedTab = Nothing
            pc.Ni.IsSelected = False
        Next


        '只有Converting时，才显示statusbar
        Select Case pageIndexToShow

            Case MainPageIndex.Convert
                pc = Me.tabPageCtrls(MainPageIndex.Convert)
                pc.Statusbar.Visible = True
                ctp.InitConvertStatusbar()
            Case Else
                If Me.tabPageCtrls.ContainsKey(pageIndexToShow) Then
                    pc = tabPageCtrls(pageIndexToShow)
                    pc.Statusbar.Visible = False
                End If
        End Select

        ' pc stays Nothing only when the lookup is empty.
        If Not pc Is Nothing Then
            pc.Page.Visible = True
            pc.Ni.NTabControl.SelectedTab = pc.Page
            pc.Ni.IsSelected = True
        End If
         
    End Sub

    Private Sub BindNavigationItemEvents()

        ' Only the convert tab is bound, and its click handler reads the page index from the tab's
        ' Tag.
        AddHandler tab_convert.Clicked, AddressOf OnNavigationItemClicked
    End Sub

    Protected Overrides Sub OnMenuButtonClicked()

        ' Show takes a point relative to the form, so the screen mouse position is converted to
        ' client coordinates.
        Me.MenuMain.Show(Me, PointToClient(MousePosition))

    End Sub

    Private Sub OnNavigationItemClicked(sender As Object, e As EventArgs)
        Dim tag As MainPageIndex
        ' Late-bound read of Tag; an unset Tag converts to 0, which is Convert.
        tag = sender.Tag
        ShowTabPage(tag)

    End Sub

     
    Private Sub tsmiAbout_Click(sender As Object, e As EventArgs) Handles miAbout.Click

#If BETA = 0 Then

        ' Builds with BETA set to 0 offer registration from the About dialog.
        Using af As New FormAbout, af2 As New FormRegister
            ' About is hidden before Register opens so only one dialog is on screen; both are
            ' disposed when the Using block ends. Its result ends its modal loop, which Mono keeps
            ' for a dialog that is only hidden.
            AddHandler af.RegisterClick, Sub()
                                             af.Hide()
                                             af.DialogResult = DialogResult.Cancel
                                             af2.ShowDialog()
                                         End Sub
            af.ShowDialog()

        End Using

#Else
        ' Beta builds show About alone, with no route to registration.
        Using af As New FormAbout
              
            af.ShowDialog()

        End Using

#End If

    End Sub

    Private Sub tsmiSettings_Click(sender As Object, e As EventArgs) Handles miSettings.Click
        Using fs As New FormSetting
            fs.ShowDialog()
        End Using
        ' OK may have changed the output folder.
        ctp.ShowTargetPath()


    End Sub

    Private Sub tsmiRegister_Click(sender As Object, e As EventArgs) Handles miRegister.Click

        Using fr As New FormRegister
            fr.ShowDialog()
        End Using


    End Sub

    ''' <summary>
    ''' These helpers use instance_ without creating it, so Instance must have been read first or
    ''' they throw NullReferenceException.
    ''' </summary>
    Public Shared Sub QuitApp()
        instance_.Close()
    End Sub

    Public Shared Sub ShowForm()
        instance_.Show()
    End Sub

    Public Shared Sub HideForm()
        instance_.Hide()
    End Sub

    Public Shared Sub ConvertFinishTask()
        ' Goes through Instance, so it creates the window if none exists yet.
        FormMain.Instance.ConvertStatusBar.DecTaskCount()
    End Sub

    Private Sub miUpdate_Click(sender As Object, e As EventArgs) Handles miUpdate.Click

        CheckUpdateQuite()
    End Sub

    Private Sub miSupport_Click(sender As Object, e As EventArgs) Handles miSupport.Click
        Utility.LaunchWebPage(Config.UrlFeedback)
    End Sub

    ''' <summary>
    ''' A click on the tray icon shows the window again, also in low power mode.
    ''' </summary>
    Private Sub notifyIcon_MouseClick(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseClick
        Me.Show()
        ' The window comes back maximized whatever state it was in before it was hidden.
        Me.WindowState = FormWindowState.Maximized
        Me.Activate()
    End Sub
     
End Class
