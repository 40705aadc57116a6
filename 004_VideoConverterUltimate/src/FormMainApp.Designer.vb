<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainApp
    Inherits FormSkinFrameMain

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabctrlMain = New System.Windows.Forms.TabControl()
        Me.lbTitle = New System.Windows.Forms.Label()
        Me.usrCtlTopMenu = New VideoConverterUltimate.TopMenuControl()
        Me.SuspendLayout()
        '
        'tabctrlMain
        '
        Me.tabctrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlMain.Name = "tabctrlMain"
        '
        'lbTitle
        '
        Me.lbTitle.AutoSize = True
        Me.lbTitle.BackColor = System.Drawing.Color.Transparent
        Me.lbTitle.ForeColor = System.Drawing.Color.White
        Me.lbTitle.Location = New System.Drawing.Point(20, 10)
        Me.lbTitle.Name = "lbTitle"
        '
        'usrCtlTopMenu
        '
        Me.usrCtlTopMenu.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.usrCtlTopMenu.BackColor = System.Drawing.Color.Transparent
        Me.usrCtlTopMenu.ForeColor = System.Drawing.Color.White
        Me.usrCtlTopMenu.Location = New System.Drawing.Point(560, 50)
        Me.usrCtlTopMenu.Name = "usrCtlTopMenu"
        Me.usrCtlTopMenu.Size = New System.Drawing.Size(200, 24)
        '
        'FormMainApp
        '
        Me.Controls.Add(Me.lbTitle)
        Me.Controls.Add(Me.usrCtlTopMenu)
        Me.Controls.Add(Me.tabctrlMain)
        Me.Name = "FormMainApp"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents tabctrlMain As System.Windows.Forms.TabControl
    Friend WithEvents lbTitle As System.Windows.Forms.Label
    Friend WithEvents usrCtlTopMenu As TopMenuControl

End Class
