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

    End Sub
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents pnlStatus As CustPanel
#If MINIMUM = 0 Then
    Friend WithEvents ConvertStatusBar As VideoConverterUltimate.ConvertStatusBar
#End If
    Friend WithEvents tab_convert As VideoConvertPro.NavigationItem
    Friend WithEvents tab_download As VideoConvertPro.NavigationItem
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
