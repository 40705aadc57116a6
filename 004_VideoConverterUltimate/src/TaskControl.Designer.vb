<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.miDoNothing = New VideoConverterUltimate.MainMenuItem()
        Me.miShutdown = New VideoConverterUltimate.MainMenuItem()
        Me.miLock = New VideoConverterUltimate.MainMenuItem()
        Me.miSleep = New VideoConverterUltimate.MainMenuItem()
        Me.miQuit = New VideoConverterUltimate.MainMenuItem()
        Me.miDoNothing.Name = "miDoNothing"
        Me.miDoNothing.Tag = VideoConverterUltimate.AppSettings.FinishTask.None
        Me.miShutdown.Name = "miShutdown"
        Me.miShutdown.Tag = VideoConverterUltimate.AppSettings.FinishTask.Shutdown
        Me.miLock.Name = "miLock"
        Me.miLock.Tag = VideoConverterUltimate.AppSettings.FinishTask.Lock
        Me.miSleep.Name = "miSleep"
        Me.miSleep.Tag = VideoConverterUltimate.AppSettings.FinishTask.Sleep
        Me.miQuit.Name = "miQuit"
        Me.miQuit.Tag = VideoConverterUltimate.AppSettings.FinishTask.Quit
        ' Docked to the top in reverse, so Do nothing comes first.
        For Each item In {Me.miQuit, Me.miSleep, Me.miLock, Me.miShutdown, Me.miDoNothing}
            item.BackColor = System.Drawing.Color.FromArgb(43, 50, 69)
            item.Cursor = System.Windows.Forms.Cursors.Hand
            item.Dock = System.Windows.Forms.DockStyle.Top
            item.SetImages(Global.VideoConverterUltimate.My.Resources.Resources.unchecked, Global.VideoConverterUltimate.My.Resources.Resources.checked)
            Me.Controls.Add(item)
        Next
        Me.BackColor = System.Drawing.Color.FromArgb(43, 50, 69)
        Me.Name = "TaskControl"
        Me.Size = New System.Drawing.Size(220, 120)
    End Sub
    Friend WithEvents miDoNothing As VideoConverterUltimate.MainMenuItem
    Friend WithEvents miShutdown As VideoConverterUltimate.MainMenuItem
    Friend WithEvents miLock As VideoConverterUltimate.MainMenuItem
    Friend WithEvents miSleep As VideoConverterUltimate.MainMenuItem
    Friend WithEvents miQuit As VideoConverterUltimate.MainMenuItem

End Class
