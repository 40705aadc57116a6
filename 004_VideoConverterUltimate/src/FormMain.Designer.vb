<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits FormMainApp

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows Form 设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlContent = New VideoConverterUltimate.NavigationTabControl()
        Me.pnlStatus = New VideoConverterUltimate.CustPanel()
#If MINIMUM = 0 Then
        Me.ConvertStatusBar = New VideoConverterUltimate.ConvertStatusBar()
#End If
        Me.tab_convert = New VideoConverterUltimate.NavigationItem()
        Me.tab_download = New VideoConverterUltimate.NavigationItem()
        Me.notifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miSettings = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miLang = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.miFAQ = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miHelp = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miSupport = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miFeedback = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.miRegister = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miUpdate = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.miSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.miAbout = New VideoConverterUltimate.ToolStripMenuItemEx()
        Me.pnlStatus.SuspendLayout()
        Me.MenuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContent
        '
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Name = "pnlContent"
        '
        'pnlStatus
        '
#If MINIMUM = 0 Then
        Me.pnlStatus.Controls.Add(Me.ConvertStatusBar)
#End If
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(998, 40)
#If MINIMUM = 0 Then
        '
        'ConvertStatusBar
        '
        Me.ConvertStatusBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConvertStatusBar.Name = "ConvertStatusBar"
#End If
        '
        'tab_convert
        '
        Me.tab_convert.Location = New System.Drawing.Point(20, 45)
        Me.tab_convert.Name = "tab_convert"
        Me.tab_convert.NTabControl = Me.pnlContent
        Me.tab_convert.Size = New System.Drawing.Size(120, 40)
        Me.tab_convert.Tag = VideoConverterUltimate.FormMain.MainPageIndex.Convert
        Me.tab_convert.Text = "Convert"
        '
        'tab_download
        '
        Me.tab_download.Location = New System.Drawing.Point(140, 45)
        Me.tab_download.Name = "tab_download"
        Me.tab_download.NTabControl = Me.pnlContent
        Me.tab_download.Size = New System.Drawing.Size(120, 40)
        Me.tab_download.Text = "Download"
        Me.tab_download.Visible = False
        '
        'notifyIcon
        '
        Me.notifyIcon.Icon = My.Resources.ProductIcon.Icon
        Me.notifyIcon.Text = AppInfo.ProductName
        Me.notifyIcon.Visible = True
        '
        'MenuMain
        '
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miSettings, Me.miLang, Me.miSep1, Me.miFAQ, Me.miHelp, Me.miSupport, Me.miFeedback, Me.miSep2, Me.miRegister, Me.miUpdate, Me.miSep3, Me.miAbout})
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.Renderer = New VideoConverterUltimate.MainToolstripRender()
        '
        'miSettings
        '
        Me.miSettings.Name = "miSettings"
        Me.miSettings.Text = "Settings"
        '
        'miLang
        '
        Me.miLang.Name = "miLang"
        Me.miLang.Text = "Language"
        '
        'miSep1
        '
        Me.miSep1.Name = "miSep1"
        '
        'miFAQ
        '
        Me.miFAQ.Name = "miFAQ"
        '
        'miHelp
        '
        Me.miHelp.Name = "miHelp"
        '
        'miSupport
        '
        Me.miSupport.Name = "miSupport"
        '
        'miFeedback
        '
        Me.miFeedback.Name = "miFeedback"
        '
        'miSep2
        '
        Me.miSep2.Name = "miSep2"
        '
        'miRegister
        '
        Me.miRegister.Name = "miRegister"
        '
        'miUpdate
        '
        Me.miUpdate.Name = "miUpdate"
        '
        'miSep3
        '
        Me.miSep3.Name = "miSep3"
        '
        'miAbout
        '
        Me.miAbout.Name = "miAbout"
        '
        'FormMain
        '
        Me.ClientSize = New System.Drawing.Size(998, 502)
        Me.Controls.Add(Me.tab_convert)
        Me.Controls.Add(Me.tab_download)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.pnlStatus)
        Me.Name = "FormMain"
        Me.Padding = New System.Windows.Forms.Padding(0, 85, 0, 0)
        Me.pnlStatus.ResumeLayout(False)
        Me.MenuMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlContent As NavigationTabControl
    Friend WithEvents pnlStatus As CustPanel
#If MINIMUM = 0 Then
    Friend WithEvents ConvertStatusBar As VideoConverterUltimate.ConvertStatusBar
#End If
    Friend WithEvents tab_convert As NavigationItem
    Friend WithEvents tab_download As NavigationItem
    Private WithEvents notifyIcon As System.Windows.Forms.NotifyIcon
    Private WithEvents MenuMain As System.Windows.Forms.ContextMenuStrip
    Private WithEvents miSettings As ToolStripMenuItemEx
    Private WithEvents miLang As ToolStripMenuItemEx
    Friend WithEvents miSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents miFAQ As ToolStripMenuItemEx
    Private WithEvents miHelp As ToolStripMenuItemEx
    Friend WithEvents miSupport As ToolStripMenuItemEx
    Friend WithEvents miFeedback As ToolStripMenuItemEx
    Private WithEvents miSep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents miRegister As ToolStripMenuItemEx
    Private WithEvents miUpdate As ToolStripMenuItemEx
    Friend WithEvents miSep3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents miAbout As ToolStripMenuItemEx
End Class
