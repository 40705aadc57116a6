Namespace ProfileManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileBox
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.pnlSub = New System.Windows.Forms.Panel()
        Me.pnlleft = New System.Windows.Forms.Panel()
        Me.listProfile = New ProfileManager.ProFileControls.ImageListBoxProfile()
        Me.pnlbotton = New System.Windows.Forms.Panel()
        Me.btnDevice = New System.Windows.Forms.Button()
        Me.btnAudio = New System.Windows.Forms.Button()
        Me.btnVideo = New System.Windows.Forms.Button()
        Me.btnRecently = New System.Windows.Forms.Button()
        Me.listPreset = New ProfileManager.ProFileControls.ImageListBoxPreset()
        Me.pnlSub.SuspendLayout()
        Me.pnlleft.SuspendLayout()
        Me.pnlbotton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSub
        '
        Me.pnlSub.Controls.Add(Me.listPreset)
        Me.pnlSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSub.Location = New System.Drawing.Point(158, 0)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(388, 434)
        Me.pnlSub.TabIndex = 2
        '
        'pnlleft
        '
        Me.pnlleft.Controls.Add(Me.listProfile)
        Me.pnlleft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlleft.Location = New System.Drawing.Point(0, 0)
        Me.pnlleft.Name = "pnlleft"
        Me.pnlleft.Size = New System.Drawing.Size(158, 434)
        Me.pnlleft.TabIndex = 0
        '
        'listProfile
        '
        Me.listProfile.BackColor = System.Drawing.Color.Transparent
        Me.listProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.listProfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listProfile.CornerRadius = New CustTypes.ArcRadiusF(0.0!)
        Me.listProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listProfile.DownBackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.listProfile.DownBorderColor = System.Drawing.Color.Empty
        Me.listProfile.DownForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.listProfile.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.listProfile.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.listProfile.ForeColor = System.Drawing.Color.Transparent
        Me.listProfile.FormattingEnabled = True
        Me.listProfile.HoverBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.listProfile.HoverBorderColor = System.Drawing.Color.Empty
        Me.listProfile.HoverForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.listProfile.IntegralHeight = False
        Me.listProfile.ItemHeight = 50
        Me.listProfile.Items = New ProfileManager.Profile(-1) {}
        Me.listProfile.Location = New System.Drawing.Point(0, 0)
        Me.listProfile.Margin = New System.Windows.Forms.Padding(0)
        Me.listProfile.Name = "listProfile"
        Me.listProfile.NormalBackColor = System.Drawing.Color.White
        Me.listProfile.NormalBorderColor = System.Drawing.Color.Empty
        Me.listProfile.NormalForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.listProfile.Size = New System.Drawing.Size(158, 434)
        Me.listProfile.TabIndex = 0
        Me.listProfile.TabStop = False
        '
        'pnlbotton
        '
        Me.pnlbotton.BackColor = System.Drawing.Color.Transparent
        Me.pnlbotton.Controls.Add(Me.btnDevice)
        Me.pnlbotton.Controls.Add(Me.btnAudio)
        Me.pnlbotton.Controls.Add(Me.btnVideo)
        Me.pnlbotton.Controls.Add(Me.btnRecently)
        Me.pnlbotton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbotton.Location = New System.Drawing.Point(0, 434)
        Me.pnlbotton.Name = "pnlbotton"
        Me.pnlbotton.Size = New System.Drawing.Size(546, 54)
        Me.pnlbotton.TabIndex = 1
        '
        'btnDevice
        '
        Me.btnDevice.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDevice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDevice.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDevice.Location = New System.Drawing.Point(408, 0)
        Me.btnDevice.Name = "btnDevice"
        Me.btnDevice.Size = New System.Drawing.Size(136, 54)
        Me.btnDevice.TabIndex = 3
        Me.btnDevice.Text = "Device"
        '
        'btnAudio
        '
        Me.btnAudio.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnAudio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAudio.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnAudio.Location = New System.Drawing.Point(272, 0)
        Me.btnAudio.Name = "btnAudio"
        Me.btnAudio.Size = New System.Drawing.Size(136, 54)
        Me.btnAudio.TabIndex = 2
        Me.btnAudio.Text = "Audio"
        '
        'btnVideo
        '
        Me.btnVideo.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnVideo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVideo.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnVideo.Location = New System.Drawing.Point(136, 0)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Size = New System.Drawing.Size(136, 54)
        Me.btnVideo.TabIndex = 1
        Me.btnVideo.Text = "Video"
        '
        'btnRecently
        '
        Me.btnRecently.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.btnRecently.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRecently.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRecently.Location = New System.Drawing.Point(0, 0)
        Me.btnRecently.Name = "btnRecently"
        Me.btnRecently.Size = New System.Drawing.Size(136, 54)
        Me.btnRecently.TabIndex = 0
        Me.btnRecently.Text = "Recently"
        '
        'listPreset
        '
        Me.listPreset.BackColor = System.Drawing.Color.White
        Me.listPreset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listPreset.CornerRadius = New CustTypes.ArcRadiusF(0.0!)
        Me.listPreset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listPreset.DownBackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.listPreset.DownBorderColor = System.Drawing.Color.Empty
        Me.listPreset.DownForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.listPreset.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.listPreset.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.listPreset.ForeColor = System.Drawing.Color.Transparent
        Me.listPreset.FormattingEnabled = True
        Me.listPreset.HoverBackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.listPreset.HoverBorderColor = System.Drawing.Color.Empty
        Me.listPreset.HoverForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.listPreset.Item = Nothing
        Me.listPreset.ItemHeight = 72
        Me.listPreset.Items = New ProfileManager.ProfilePreset(-1) {}
        Me.listPreset.Location = New System.Drawing.Point(0, 0)
        Me.listPreset.Margin = New System.Windows.Forms.Padding(0)
        Me.listPreset.Name = "listPreset"
        Me.listPreset.NormalBackColor = System.Drawing.Color.White
        Me.listPreset.NormalBorderColor = System.Drawing.Color.Empty
        Me.listPreset.NormalForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.listPreset.Size = New System.Drawing.Size(388, 434)
        Me.listPreset.TabIndex = 0
        '
        'ProfileBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlSub)
        Me.Controls.Add(Me.pnlleft)
        Me.Controls.Add(Me.pnlbotton)
        Me.Name = "ProfileBox"
        Me.Size = New System.Drawing.Size(546, 488)
        Me.pnlSub.ResumeLayout(False)
        Me.pnlleft.ResumeLayout(False)
        Me.pnlbotton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlleft As System.Windows.Forms.Panel
    Friend WithEvents pnlbotton As System.Windows.Forms.Panel
    Friend WithEvents pnlSub As System.Windows.Forms.Panel
    Friend WithEvents btnRecently As System.Windows.Forms.Button
    Friend WithEvents btnVideo As System.Windows.Forms.Button
    Friend WithEvents btnAudio As System.Windows.Forms.Button
    Friend WithEvents btnDevice As System.Windows.Forms.Button
    Friend WithEvents listProfile As ProFileControls.ImageListBoxProfile
    Friend WithEvents listPreset As ProFileControls.ImageListBoxPreset

End Class
End Namespace
