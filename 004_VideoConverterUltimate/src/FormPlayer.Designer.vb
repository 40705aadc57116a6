Imports VideoConverterUltimate.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPlayer
    Inherits FormSkinFramePop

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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlBottom = New CustPanel()
        Me.pnlplayControl = New CustPanel()
        Me.btnPlay = New VideoConverterUltimate.Controls.ImageCheckBox()
        Me.btnPre = New ImageButtonTran()
        Me.btnNext = New ImageButtonTran()
        Me.btnPlayerVolume = New VideoConverterUltimate.Controls.ImageVolumeButton()
        Me.tbProgressBar = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTotalTime = New CustLabel()
        Me.btnScreenshot = New ImageButtonTran()
        Me.picPlayer = New PicturePlayer()
        Me.btnFullScreen = New VideoConverterUltimate.Controls.ImageCheckBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenFolder = New ImageButtonTran()
        Me.pnlBottom.SuspendLayout()
        Me.pnlplayControl.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.CornerRadius = 4
        Me.pnlBottom.Controls.Add(Me.btnOpenFolder)
        Me.pnlBottom.Controls.Add(Me.pnlplayControl)
        Me.pnlBottom.Controls.Add(Me.lblTotalTime)
        Me.pnlBottom.Controls.Add(Me.btnScreenshot)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.LineColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer))
        Me.pnlBottom.Location = New System.Drawing.Point(1, 381)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(510, 0)
        Me.pnlBottom.TabIndex = 0
        '
        'pnlplayControl
        '
        Me.pnlplayControl.CornerRadius = 4
        Me.pnlplayControl.Controls.Add(Me.btnPlay)
        Me.pnlplayControl.Controls.Add(Me.btnPre)
        Me.pnlplayControl.Controls.Add(Me.btnNext)
        Me.pnlplayControl.Controls.Add(Me.btnPlayerVolume)
        Me.pnlplayControl.Controls.Add(Me.tbProgressBar)
        Me.pnlplayControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlplayControl.LineColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer))
        Me.pnlplayControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlplayControl.Name = "pnlplayControl"
        Me.pnlplayControl.Size = New System.Drawing.Size(510, 0)
        Me.pnlplayControl.TabIndex = 1
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPlay.Location = New System.Drawing.Point(232, 42)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(35, 35)
        Me.btnPlay.TabIndex = 3
        '
        'btnPre
        '
        Me.btnPre.BackColor = System.Drawing.Color.Transparent
        Me.btnPre.BreakColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPre.DrawAngle = Nothing
        Me.btnPre.DrawWidth = Nothing
        Me.btnPre.FillByBorderColor = True
        Me.btnPre.GlowStep = Nothing
        Me.btnPre.Icon = Nothing
        Me.btnPre.IconAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPre.Location = New System.Drawing.Point(137, 60)
        Me.btnPre.MinimumSize = New System.Drawing.Size(34, 34)
        Me.btnPre.Name = "btnPre"
        Me.btnPre.OverBackColor = System.Drawing.Color.Transparent
        Me.btnPre.OverForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnPre.OverImage = Nothing
        Me.btnPre.Size = New System.Drawing.Size(34, 34)
        Me.btnPre.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.BreakColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnNext.DrawAngle = Nothing
        Me.btnNext.DrawWidth = Nothing
        Me.btnNext.FillByBorderColor = True
        Me.btnNext.GlowStep = Nothing
        Me.btnNext.Icon = Nothing
        Me.btnNext.IconAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(285, 60)
        Me.btnNext.MinimumSize = New System.Drawing.Size(34, 34)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.OverBackColor = System.Drawing.Color.Transparent
        Me.btnNext.OverForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnNext.OverImage = Nothing
        Me.btnNext.Size = New System.Drawing.Size(34, 34)
        Me.btnNext.TabIndex = 6
        '
        'btnPlayerVolume
        '
        Me.btnPlayerVolume.Image = Nothing
        Me.btnPlayerVolume.Location = New System.Drawing.Point(471, 42)
        Me.btnPlayerVolume.Name = "btnPlayerVolume"
        Me.btnPlayerVolume.OverImage = Nothing
        Me.btnPlayerVolume.Size = New System.Drawing.Size(34, 34)
        Me.btnPlayerVolume.TabIndex = 4
        Me.btnPlayerVolume.Value = 50
        '
        'tbProgressBar
        '
        Me.tbProgressBar.BackColor = System.Drawing.Color.Transparent
        Me.tbProgressBar.ButtonMargin = 3
        Me.tbProgressBar.ButtonSize = New System.Drawing.Size(6, 18)
        Me.tbProgressBar.ButtonWidth = 18
        Me.tbProgressBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbProgressBar.LineColor = System.Drawing.Color.FromArgb(CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(57, Byte), Integer))
        Me.tbProgressBar.Location = New System.Drawing.Point(0, 0)
        Me.tbProgressBar.Name = "tbProgressBar"
        Me.tbProgressBar.Size = New System.Drawing.Size(510, 35)
        Me.tbProgressBar.SkinImage = Nothing
        Me.tbProgressBar.TabIndex = 5
        Me.tbProgressBar.Value = 50
        Me.tbProgressBar.Visible = False
        '
        'lblTotalTime
        '
        Me.lblTotalTime.BorderColor = System.Drawing.Color.Empty
        Me.lblTotalTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.lblTotalTime.Location = New System.Drawing.Point(422, 13)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(76, 18)
        Me.lblTotalTime.TabIndex = 0
        Me.lblTotalTime.Text = "00:00:00/00:00:00"
        '
        'btnScreenshot
        '
        Me.btnScreenshot.BackColor = System.Drawing.Color.Transparent
        Me.btnScreenshot.BreakColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnScreenshot.DrawAngle = Nothing
        Me.btnScreenshot.DrawWidth = Nothing
        Me.btnScreenshot.FillByBorderColor = True
        Me.btnScreenshot.GlowStep = Nothing
        Me.btnScreenshot.Icon = Nothing
        Me.btnScreenshot.IconAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnScreenshot.Location = New System.Drawing.Point(16, 8)
        Me.btnScreenshot.MinimumSize = New System.Drawing.Size(34, 34)
        Me.btnScreenshot.Name = "btnScreenshot"
        Me.btnScreenshot.OverBackColor = System.Drawing.Color.Transparent
        Me.btnScreenshot.OverForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnScreenshot.OverImage = Nothing
        Me.btnScreenshot.Size = New System.Drawing.Size(34, 34)
        Me.btnScreenshot.TabIndex = 0
        '
        'picPlayer
        '
        Me.picPlayer.BackColor = System.Drawing.Color.Black
        Me.picPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPlayer.FullScreen = False
        Me.picPlayer.Location = New System.Drawing.Point(1, 32)
        Me.picPlayer.Name = "picPlayer"
        Me.picPlayer.Size = New System.Drawing.Size(510, 349)
        Me.picPlayer.TabIndex = 1
        '
        'btnFullScreen
        '
        Me.btnFullScreen.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnFullScreen.Location = New System.Drawing.Point(416, 42)
        Me.btnFullScreen.Name = "btnFullScreen"
        Me.btnFullScreen.RelatedCheckBoxes = Nothing
        Me.btnFullScreen.Size = New System.Drawing.Size(35, 35)
        Me.btnFullScreen.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFolderToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 26)
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.Image = Global.VideoConverterUltimate.My.Resources.Resources.folder_icon1
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.OpenFolderToolStripMenuItem.Text = "Open Folder"
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenFolder.BreakColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnOpenFolder.ContextMenuStrip = Me.ContextMenuStrip1
        Me.btnOpenFolder.DrawAngle = Nothing
        Me.btnOpenFolder.DrawWidth = Nothing
        Me.btnOpenFolder.FillByBorderColor = True
        Me.btnOpenFolder.GlowStep = Nothing
        Me.btnOpenFolder.Icon = Nothing
        Me.btnOpenFolder.IconAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenFolder.Location = New System.Drawing.Point(56, 8)
        Me.btnOpenFolder.MinimumSize = New System.Drawing.Size(34, 34)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.OverBackColor = System.Drawing.Color.Transparent
        Me.btnOpenFolder.OverForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnOpenFolder.OverImage = Nothing
        Me.btnOpenFolder.Size = New System.Drawing.Size(34, 34)
        Me.btnOpenFolder.TabIndex = 2
        '
        'FormPlayer
        '
        Me.ClientSize = New System.Drawing.Size(512, 382)
        Me.Controls.Add(Me.picPlayer)
        Me.Controls.Add(Me.pnlBottom)
        Me.MinimumSize = New System.Drawing.Size(522, 422)
        Me.Controls.SetChildIndex(Me.picPlayer, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlplayControl.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As CustPanel
    Friend WithEvents pnlplayControl As CustPanel
    Friend WithEvents btnPlay As VideoConverterUltimate.Controls.ImageCheckBox
    Friend WithEvents btnPre As ImageButtonTran
    Friend WithEvents btnNext As ImageButtonTran
    Friend WithEvents btnPlayerVolume As VideoConverterUltimate.Controls.ImageVolumeButton
    Friend WithEvents tbProgressBar As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblTotalTime As VideoConverterUltimate.CustLabel
    Friend WithEvents btnScreenshot As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents picPlayer As VideoConverterUltimate.PicturePlayer
    Friend WithEvents btnFullScreen As VideoConverterUltimate.Controls.ImageCheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenFolder As ImageButtonTran
End Class
