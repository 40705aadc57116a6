<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileBox
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlleft = New VideoConverterUltimate.CustPanel()
        Me.pnlbotton = New VideoConverterUltimate.CustPanel()
        Me.pnlSub = New VideoConverterUltimate.CustPanel()
        Me.btnRecently = New VideoConverterUltimate.TabPageTile()
        Me.btnVideo = New VideoConverterUltimate.TabPageTile()
        Me.btnAudio = New VideoConverterUltimate.TabPageTile()
        Me.btnDevice = New VideoConverterUltimate.TabPageTile()
        Me.listProfile = New VideoConverterUltimate.ProFileControls.ImageListBoxProfile()
        Me.listPreset = New VideoConverterUltimate.ProFileControls.ImageListBoxPreset()
        Me.pnlbotton.SuspendLayout()
        Me.pnlSub.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlleft
        '
        Me.pnlleft.BackColor = System.Drawing.Color.Transparent
        Me.pnlleft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlleft.Location = New System.Drawing.Point(0, 0)
        Me.pnlleft.Name = "pnlleft"
        Me.pnlleft.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.pnlleft.Size = New System.Drawing.Size(5, 267)
        Me.pnlleft.TabIndex = 6
        '
        'pnlbotton
        '
        Me.pnlbotton.AutoScroll = True
        Me.pnlbotton.BackColor = System.Drawing.Color.Transparent
        Me.pnlbotton.Controls.Add(Me.btnRecently)
        Me.pnlbotton.Controls.Add(Me.btnVideo)
        Me.pnlbotton.Controls.Add(Me.btnAudio)
        Me.pnlbotton.Controls.Add(Me.btnDevice)
        Me.pnlbotton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbotton.Location = New System.Drawing.Point(5, 237)
        Me.pnlbotton.Name = "pnlbotton"
        Me.pnlbotton.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlbotton.Size = New System.Drawing.Size(145, 30)
        Me.pnlbotton.TabIndex = 7
        '
        'pnlSub
        '
        Me.pnlSub.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResProfile.fruit
        Me.pnlSub.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSub.Controls.Add(Me.listProfile)
        Me.pnlSub.Controls.Add(Me.listPreset)
        Me.pnlSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSub.Location = New System.Drawing.Point(5, 0)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(145, 237)
        Me.pnlSub.TabIndex = 8
        '
        'btnRecently
        '
        Me.btnRecently.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResProfile.recent_normal
        Me.btnRecently.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRecently.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRecently.Location = New System.Drawing.Point(3, 2)
        Me.btnRecently.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRecently.Name = "btnRecently"
        Me.btnRecently.Selected = True
        Me.btnRecently.Size = New System.Drawing.Size(72, 26)
        Me.btnRecently.TabIndex = 6
        '
        'btnVideo
        '
        Me.btnVideo.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResProfile.video_normal
        Me.btnVideo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVideo.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnVideo.Location = New System.Drawing.Point(78, 2)
        Me.btnVideo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Selected = False
        Me.btnVideo.Size = New System.Drawing.Size(72, 26)
        Me.btnVideo.TabIndex = 5
        '
        'btnAudio
        '
        Me.btnAudio.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResProfile.audio_normal
        Me.btnAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAudio.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnAudio.Location = New System.Drawing.Point(3, 28)
        Me.btnAudio.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAudio.Name = "btnAudio"
        Me.btnAudio.Selected = False
        Me.btnAudio.Size = New System.Drawing.Size(72, 26)
        Me.btnAudio.TabIndex = 3
        Me.btnAudio.Visible = False
        '
        'btnDevice
        '
        Me.btnDevice.BackgroundImage = Global.VideoConverterUltimate.My.Resources.ResProfile.device_normal
        Me.btnDevice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDevice.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDevice.Location = New System.Drawing.Point(78, 28)
        Me.btnDevice.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDevice.Name = "btnDevice"
        Me.btnDevice.Selected = False
        Me.btnDevice.Size = New System.Drawing.Size(72, 26)
        Me.btnDevice.TabIndex = 4
        Me.btnDevice.Visible = False
        '
        'listProfile
        '
        Me.listProfile.BackColor = System.Drawing.Color.Transparent
        Me.listProfile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listProfile.Location = New System.Drawing.Point(0, 0)
        Me.listProfile.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.listProfile.Name = "listProfile"
        Me.listProfile.ScrollAlwaysVisible = False
        Me.listProfile.ShowRoundBorder = False
        Me.listProfile.ShowScrollBar = True
        Me.listProfile.Size = New System.Drawing.Size(145, 237)
        Me.listProfile.TabIndex = 2
        Me.listProfile.Visible = False
        '
        'listPreset
        '
        Me.listPreset.BackColor = System.Drawing.Color.Transparent
        Me.listPreset.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listPreset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listPreset.Location = New System.Drawing.Point(0, 0)
        Me.listPreset.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.listPreset.Name = "listPreset"
        Me.listPreset.ScrollAlwaysVisible = False
        Me.listPreset.ShowRoundBorder = False
        Me.listPreset.ShowScrollBar = True
        Me.listPreset.Size = New System.Drawing.Size(145, 237)
        Me.listPreset.TabIndex = 0
        '
        'ProfileBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlSub)
        Me.Controls.Add(Me.pnlbotton)
        Me.Controls.Add(Me.pnlleft)
        Me.Name = "ProfileBox"
        Me.Size = New System.Drawing.Size(150, 267)
        Me.pnlbotton.ResumeLayout(False)
        Me.pnlSub.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlleft As VideoConverterUltimate.CustPanel
    Friend WithEvents pnlbotton As VideoConverterUltimate.CustPanel
    Friend WithEvents pnlSub As VideoConverterUltimate.CustPanel
    Friend WithEvents btnRecently As VideoConverterUltimate.TabPageTile
    Friend WithEvents btnVideo As VideoConverterUltimate.TabPageTile
    Friend WithEvents btnAudio As VideoConverterUltimate.TabPageTile
    Friend WithEvents btnDevice As VideoConverterUltimate.TabPageTile
    Friend WithEvents listProfile As VideoConverterUltimate.ProFileControls.ImageListBoxProfile
    Friend WithEvents listPreset As VideoConverterUltimate.ProFileControls.ImageListBoxPreset

End Class
