<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTrialReminder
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlContent = New System.Windows.Forms.Panel()
        Me.imgTick4 = New System.Windows.Forms.PictureBox()
        Me.lbBenefit4 = New System.Windows.Forms.Label()
        Me.imgLimit2 = New System.Windows.Forms.PictureBox()
        Me.imgLimit1 = New System.Windows.Forms.PictureBox()
        Me.lbLimitTitle = New System.Windows.Forms.Label()
        Me.lbExpired = New System.Windows.Forms.Label()
        Me.imgTick3 = New System.Windows.Forms.PictureBox()
        Me.imgTick2 = New System.Windows.Forms.PictureBox()
        Me.imgTick1 = New System.Windows.Forms.PictureBox()
        Me.lbBenefit3 = New System.Windows.Forms.Label()
        Me.lbBenefit2 = New System.Windows.Forms.Label()
        Me.lbBenefit1 = New System.Windows.Forms.Label()
        Me.lbBenefitTitle = New System.Windows.Forms.Label()
        Me.imgIcon = New System.Windows.Forms.PictureBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnRegister = New VideoConverterUltimate.RoundButton()
        Me.btnPurchase = New VideoConverterUltimate.RoundButton()
        Me.btnEvaluate = New VideoConverterUltimate.RoundButton()
        Me.lbLimit3 = New VideoConverterUltimate.HtmlLabel()
        Me.lbLimit1 = New VideoConverterUltimate.HtmlLabel()
        Me.lbLimit2 = New System.Windows.Forms.Label()
        Me.lbprice = New System.Windows.Forms.Label()
        Me.pnlContent.SuspendLayout()
        CType(Me.imgTick4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLimit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLimit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTick3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTick2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTick1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContent
        '
        Me.pnlContent.Controls.Add(Me.imgTick4)
        Me.pnlContent.Controls.Add(Me.lbBenefit4)
        Me.pnlContent.Controls.Add(Me.imgLimit2)
        Me.pnlContent.Controls.Add(Me.imgLimit1)
        Me.pnlContent.Controls.Add(Me.lbLimitTitle)
        Me.pnlContent.Controls.Add(Me.lbExpired)
        Me.pnlContent.Controls.Add(Me.imgTick3)
        Me.pnlContent.Controls.Add(Me.imgTick2)
        Me.pnlContent.Controls.Add(Me.imgTick1)
        Me.pnlContent.Controls.Add(Me.lbBenefit3)
        Me.pnlContent.Controls.Add(Me.lbBenefit2)
        Me.pnlContent.Controls.Add(Me.lbBenefit1)
        Me.pnlContent.Controls.Add(Me.lbBenefitTitle)
        Me.pnlContent.Controls.Add(Me.imgIcon)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContent.Location = New System.Drawing.Point(4, 32)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(699, 340)
        Me.pnlContent.TabIndex = 4
        Me.pnlContent.TabStop = True
        '
        'imgTick4
        '
        Me.imgTick4.BackColor = System.Drawing.Color.Transparent
        Me.imgTick4.InitialImage = Nothing
        Me.imgTick4.Location = New System.Drawing.Point(37, 205)
        Me.imgTick4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgTick4.Name = "imgTick4"
        Me.imgTick4.Size = New System.Drawing.Size(16, 16)
        Me.imgTick4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgTick4.TabIndex = 18
        Me.imgTick4.TabStop = False
        '
        'lbBenefit4
        '
        Me.lbBenefit4.AutoSize = True
        Me.lbBenefit4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lbBenefit4.Location = New System.Drawing.Point(58, 207)
        Me.lbBenefit4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbBenefit4.Name = "lbBenefit4"
        Me.lbBenefit4.Size = New System.Drawing.Size(509, 17)
        Me.lbBenefit4.TabIndex = 2
        Me.lbBenefit4.Text = "Online video download (HD 720P, HD1080P, Blu-ray 3D) For free"
        Me.lbBenefit4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgLimit2
        '
        Me.imgLimit2.BackColor = System.Drawing.Color.Transparent
        Me.imgLimit2.Image = Global.VideoConverterUltimate.My.Resources.PicResource.video_convert_Fail
        Me.imgLimit2.InitialImage = Nothing
        Me.imgLimit2.Location = New System.Drawing.Point(18, 297)
        Me.imgLimit2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgLimit2.Name = "imgLimit2"
        Me.imgLimit2.Size = New System.Drawing.Size(16, 16)
        Me.imgLimit2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLimit2.TabIndex = 17
        Me.imgLimit2.TabStop = False
        '
        'imgLimit1
        '
        Me.imgLimit1.BackColor = System.Drawing.Color.Transparent
        Me.imgLimit1.Image = Global.VideoConverterUltimate.My.Resources.PicResource.video_convert_Fail
        Me.imgLimit1.InitialImage = Nothing
        Me.imgLimit1.Location = New System.Drawing.Point(18, 277)
        Me.imgLimit1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgLimit1.Name = "imgLimit1"
        Me.imgLimit1.Size = New System.Drawing.Size(16, 16)
        Me.imgLimit1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLimit1.TabIndex = 16
        Me.imgLimit1.TabStop = False
        '
        'lbLimitTitle
        '
        Me.lbLimitTitle.AutoSize = True
        Me.lbLimitTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lbLimitTitle.Location = New System.Drawing.Point(17, 241)
        Me.lbLimitTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbLimitTitle.Name = "lbLimitTitle"
        Me.lbLimitTitle.Size = New System.Drawing.Size(482, 17)
        Me.lbLimitTitle.TabIndex = 3
        Me.lbLimitTitle.Text = "After the trail ends, you have the following limitations:"
        Me.lbLimitTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbExpired
        '
        Me.lbExpired.AutoSize = True
        Me.lbExpired.Font = New System.Drawing.Font(ParamResources.enFontName, 12.0!)
        Me.lbExpired.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lbExpired.Location = New System.Drawing.Point(311, 81)
        Me.lbExpired.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbExpired.Name = "lbExpired"
        Me.lbExpired.Size = New System.Drawing.Size(148, 21)
        Me.lbExpired.TabIndex = 3
        Me.lbExpired.Text = "The trail has ended."
        Me.lbExpired.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgTick3
        '
        Me.imgTick3.BackColor = System.Drawing.Color.Transparent
        Me.imgTick3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgTick3.Image = Global.VideoConverterUltimate.My.Resources.PicResource.video_convert_Succese
        Me.imgTick3.InitialImage = Nothing
        Me.imgTick3.Location = New System.Drawing.Point(37, 175)
        Me.imgTick3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgTick3.Name = "imgTick3"
        Me.imgTick3.Size = New System.Drawing.Size(16, 16)
        Me.imgTick3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgTick3.TabIndex = 13
        Me.imgTick3.TabStop = False
        '
        'imgTick2
        '
        Me.imgTick2.BackColor = System.Drawing.Color.Transparent
        Me.imgTick2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgTick2.Image = Global.VideoConverterUltimate.My.Resources.PicResource.video_convert_Succese
        Me.imgTick2.InitialImage = Nothing
        Me.imgTick2.Location = New System.Drawing.Point(37, 145)
        Me.imgTick2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgTick2.Name = "imgTick2"
        Me.imgTick2.Size = New System.Drawing.Size(16, 16)
        Me.imgTick2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgTick2.TabIndex = 13
        Me.imgTick2.TabStop = False
        '
        'imgTick1
        '
        Me.imgTick1.BackColor = System.Drawing.Color.Transparent
        Me.imgTick1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgTick1.InitialImage = Nothing
        Me.imgTick1.Location = New System.Drawing.Point(37, 115)
        Me.imgTick1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgTick1.Name = "imgTick1"
        Me.imgTick1.Size = New System.Drawing.Size(16, 16)
        Me.imgTick1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgTick1.TabIndex = 13
        Me.imgTick1.TabStop = False
        '
        'lbBenefit3
        '
        Me.lbBenefit3.AutoSize = True
        Me.lbBenefit3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lbBenefit3.Location = New System.Drawing.Point(58, 177)
        Me.lbBenefit3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbBenefit3.Name = "lbBenefit3"
        Me.lbBenefit3.Size = New System.Drawing.Size(459, 17)
        Me.lbBenefit3.TabIndex = 2
        Me.lbBenefit3.Text = "Circumstance conversion profile(Try to protect your favored format)"
        Me.lbBenefit3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbBenefit2
        '
        Me.lbBenefit2.AutoSize = True
        Me.lbBenefit2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lbBenefit2.Location = New System.Drawing.Point(58, 147)
        Me.lbBenefit2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbBenefit2.Name = "lbBenefit2"
        Me.lbBenefit2.Size = New System.Drawing.Size(554, 17)
        Me.lbBenefit2.TabIndex = 2
        Me.lbBenefit2.Text = "Use our unique technology to get 4x speed conversion (High CPU Consumption)"
        Me.lbBenefit2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbBenefit1
        '
        Me.lbBenefit1.AutoSize = True
        Me.lbBenefit1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lbBenefit1.Location = New System.Drawing.Point(58, 117)
        Me.lbBenefit1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbBenefit1.Name = "lbBenefit1"
        Me.lbBenefit1.Size = New System.Drawing.Size(521, 17)
        Me.lbBenefit1.TabIndex = 2
        Me.lbBenefit1.Text = "Convert video /audio file to any video /audio format including HD, HQ, 6K, 8K and" &
    " 3D"
        Me.lbBenefit1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbBenefitTitle
        '
        Me.lbBenefitTitle.AutoSize = True
        Me.lbBenefitTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lbBenefitTitle.Location = New System.Drawing.Point(17, 81)
        Me.lbBenefitTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbBenefitTitle.Name = "lbBenefitTitle"
        Me.lbBenefitTitle.Size = New System.Drawing.Size(88, 17)
        Me.lbBenefitTitle.TabIndex = 3
        Me.lbBenefitTitle.Text = "Benefits："
        Me.lbBenefitTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgIcon
        '
        Me.imgIcon.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.imgIcon.BackColor = System.Drawing.Color.Transparent
        Me.imgIcon.Location = New System.Drawing.Point(78, 0)
        Me.imgIcon.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.imgIcon.Name = "imgIcon"
        Me.imgIcon.Size = New System.Drawing.Size(542, 74)
        Me.imgIcon.TabIndex = 1
        Me.imgIcon.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.btnRegister)
        Me.pnlBottom.Controls.Add(Me.btnPurchase)
        Me.pnlBottom.Controls.Add(Me.btnEvaluate)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(4, 506)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(699, 60)
        Me.pnlBottom.TabIndex = 5
        '
        'btnRegister
        '
        Me.btnRegister.BackColor = System.Drawing.Color.Transparent
        Me.btnRegister.BtnType = VideoConverterUltimate.RoundButton.BtnTypeEnum.Green
        Me.btnRegister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRegister.Font = New System.Drawing.Font(ParamResources.enFontName, 12.0!)
        Me.btnRegister.ForeColor = System.Drawing.Color.White
        Me.btnRegister.Location = New System.Drawing.Point(426, 14)
        Me.btnRegister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(181, 40)
        Me.btnRegister.TabIndex = 6
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = False
        '
        'btnPurchase
        '
        Me.btnPurchase.BackColor = System.Drawing.Color.Transparent
        Me.btnPurchase.BtnType = VideoConverterUltimate.RoundButton.BtnTypeEnum.Orange
        Me.btnPurchase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPurchase.Font = New System.Drawing.Font(ParamResources.enFontName, 12.0!)
        Me.btnPurchase.ForeColor = System.Drawing.Color.White
        Me.btnPurchase.Location = New System.Drawing.Point(250, 14)
        Me.btnPurchase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(142, 40)
        Me.btnPurchase.TabIndex = 4
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.UseVisualStyleBackColor = False
        '
        'btnEvaluate
        '
        Me.btnEvaluate.BackColor = System.Drawing.Color.Transparent
        Me.btnEvaluate.BtnType = VideoConverterUltimate.RoundButton.BtnTypeEnum.Grey
        Me.btnEvaluate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEvaluate.Font = New System.Drawing.Font(ParamResources.enFontName, 12.0!)
        Me.btnEvaluate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEvaluate.Location = New System.Drawing.Point(31, 14)
        Me.btnEvaluate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 5)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(197, 40)
        Me.btnEvaluate.TabIndex = 5
        Me.btnEvaluate.Text = "Evaluate For 3 Minutes"
        Me.btnEvaluate.UseVisualStyleBackColor = False
        '
        'lbLimit3
        '
        Me.lbLimit3.BackColor = System.Drawing.Color.Transparent
        Me.lbLimit3.Location = New System.Drawing.Point(75, 372)
        Me.lbLimit3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 4)
        Me.lbLimit3.Name = "lbLimit3"
        Me.lbLimit3.NoTextPadding = True
        Me.lbLimit3.Size = New System.Drawing.Size(569, 17)
        Me.lbLimit3.TabIndex = 7
        Me.lbLimit3.Text = "Have a the file metadata structure replaced or omitted in full"
        '
        'lbLimit1
        '
        Me.lbLimit1.BackColor = System.Drawing.Color.Transparent
        Me.lbLimit1.Location = New System.Drawing.Point(75, 332)
        Me.lbLimit1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 4)
        Me.lbLimit1.Name = "lbLimit1"
        Me.lbLimit1.NoTextPadding = True
        Me.lbLimit1.Size = New System.Drawing.Size(569, 17)
        Me.lbLimit1.TabIndex = 7
        Me.lbLimit1.Text = "                                               "
        '
        'lbLimit2
        '
        Me.lbLimit2.AutoEllipsis = True
        Me.lbLimit2.BackColor = System.Drawing.Color.Transparent
        Me.lbLimit2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lbLimit2.Location = New System.Drawing.Point(75, 353)
        Me.lbLimit2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 4)
        Me.lbLimit2.Name = "lbLimit2"
        Me.lbLimit2.Size = New System.Drawing.Size(569, 17)
        Me.lbLimit2.TabIndex = 7
        Me.lbLimit2.Text = "Convert the video to any size, and add the watermark."
        '
        'lbprice
        '
        Me.lbprice.AutoSize = True
        Me.lbprice.Font = New System.Drawing.Font(ParamResources.enFontName, 12.0!)
        Me.lbprice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lbprice.Location = New System.Drawing.Point(45, 472)
        Me.lbprice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbprice.Name = "lbprice"
        Me.lbprice.Size = New System.Drawing.Size(161, 21)
        Me.lbprice.TabIndex = 19
        Me.lbprice.Text = "Regular Price：$39.95"
        Me.lbprice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormTrialReminder
        '
        Me.ClientSize = New System.Drawing.Size(707, 570)
        Me.Controls.Add(Me.lbprice)
        Me.Controls.Add(Me.lbLimit3)
        Me.Controls.Add(Me.lbLimit1)
        Me.Controls.Add(Me.lbLimit2)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlContent)
        Me.MaximizeBox = False
        Me.Name = "FormTrialReminder"
        Me.pnlContent.ResumeLayout(False)
        Me.pnlContent.PerformLayout()
        CType(Me.imgTick4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLimit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLimit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTick3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTick2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTick1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlContent As Panel
    Private WithEvents imgTick4 As PictureBox
    Private WithEvents lbBenefit4 As Label
    Private WithEvents imgLimit2 As PictureBox
    Private WithEvents imgLimit1 As PictureBox
    Private WithEvents lbLimitTitle As Label
    Private WithEvents lbExpired As Label
    Private WithEvents imgTick3 As PictureBox
    Private WithEvents imgTick2 As PictureBox
    Private WithEvents imgTick1 As PictureBox
    Private WithEvents lbBenefit3 As Label
    Private WithEvents lbBenefit2 As Label
    Private WithEvents lbBenefit1 As Label
    Private WithEvents lbBenefitTitle As Label
    Private WithEvents imgIcon As PictureBox
    Private WithEvents pnlBottom As Panel
    Friend WithEvents btnRegister As RoundButton
    Friend WithEvents btnPurchase As RoundButton
    Friend WithEvents btnEvaluate As RoundButton
    Friend WithEvents lbLimit3 As HtmlLabel
    Friend WithEvents lbLimit1 As HtmlLabel
    Private WithEvents lbLimit2 As Label
    Private WithEvents lbprice As Label
End Class
