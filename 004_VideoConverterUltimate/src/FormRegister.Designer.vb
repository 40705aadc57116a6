<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRegister
    Inherits FormSkinFramePop

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbEmail = New VideoConverterUltimate.CustLabel()
        Me.lbRegisterCode = New VideoConverterUltimate.CustLabel()
        Me.txtCode = New VideoConverterUltimate.GTextBox()
        Me.txtEmail = New VideoConverterUltimate.GTextBox()
        Me.lbNote = New VideoConverterUltimate.CustLabel()
        Me.btnBuy = New VideoConverterUltimate.RoundButton()
        Me.btnTrial = New VideoConverterUltimate.RoundButton()
        Me.btnRegister = New VideoConverterUltimate.RoundButton()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbEmail
        '
        Me.lbEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbEmail.CustomColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.lbEmail.Location = New System.Drawing.Point(57, 99)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.Size = New System.Drawing.Size(288, 16)
        Me.lbEmail.TabIndex = 9
        '
        'lbRegisterCode
        '
        Me.lbRegisterCode.BackColor = System.Drawing.Color.Transparent
        Me.lbRegisterCode.CustomColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.lbRegisterCode.Location = New System.Drawing.Point(57, 160)
        Me.lbRegisterCode.Name = "lbRegisterCode"
        Me.lbRegisterCode.Size = New System.Drawing.Size(288, 16)
        Me.lbRegisterCode.TabIndex = 8
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Location = New System.Drawing.Point(57, 179)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(288, 21)
        Me.txtCode.TabIndex = 3
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Location = New System.Drawing.Point(57, 118)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(288, 21)
        Me.txtEmail.TabIndex = 2
        '
        'lbNote
        '
        Me.lbNote.BackColor = System.Drawing.Color.Transparent
        Me.lbNote.CustomColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.lbNote.Location = New System.Drawing.Point(57, 216)
        Me.lbNote.Name = "lbNote"
        Me.lbNote.Size = New System.Drawing.Size(288, 40)
        Me.lbNote.TabIndex = 10
        '
        'btnBuy
        '
        Me.btnBuy.FlatAppearance.BorderSize = 0
        Me.btnBuy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnBuy.Location = New System.Drawing.Point(57, 304)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.NormalBgColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.btnBuy.NormalTextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.btnBuy.Size = New System.Drawing.Size(128, 28)
        Me.btnBuy.TabIndex = 11
        Me.btnBuy.UseVisualStyleBackColor = False
        '
        'btnTrial
        '
        Me.btnTrial.FlatAppearance.BorderSize = 0
        Me.btnTrial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTrial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnTrial.Location = New System.Drawing.Point(217, 304)
        Me.btnTrial.Name = "btnTrial"
        Me.btnTrial.NormalBgColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.btnTrial.NormalTextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.btnTrial.Size = New System.Drawing.Size(128, 28)
        Me.btnTrial.TabIndex = 12
        Me.btnTrial.UseVisualStyleBackColor = False
        '
        'btnRegister
        '
        Me.btnRegister.FlatAppearance.BorderSize = 0
        Me.btnRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegister.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnRegister.Location = New System.Drawing.Point(57, 262)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.NormalBgColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.btnRegister.NormalTextColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.btnRegister.Size = New System.Drawing.Size(288, 28)
        Me.btnRegister.TabIndex = 13
        Me.btnRegister.UseVisualStyleBackColor = False
        '
        'imgLogo
        '
        Me.imgLogo.Location = New System.Drawing.Point(112, 43)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(178, 38)
        Me.imgLogo.TabIndex = 14
        Me.imgLogo.TabStop = False
        '
        'FormRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 359)
        Me.Controls.Add(Me.imgLogo)
        Me.Controls.Add(Me.btnTrial)
        Me.Controls.Add(Me.btnBuy)
        Me.Controls.Add(Me.lbEmail)
        Me.Controls.Add(Me.lbRegisterCode)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lbNote)
        Me.Controls.Add(Me.btnRegister)
        Me.Icon = Global.VideoConverterUltimate.My.Resources.ProductIcon.Icon
        Me.Name = "FormRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbEmail As CustLabel
    Friend WithEvents lbRegisterCode As CustLabel
    Friend WithEvents txtCode As GTextBox
    Friend WithEvents txtEmail As GTextBox
    Friend WithEvents lbNote As CustLabel
    Friend WithEvents btnBuy As RoundButton
    Friend WithEvents btnTrial As RoundButton
    Friend WithEvents btnRegister As RoundButton
    Friend WithEvents imgLogo As System.Windows.Forms.PictureBox
End Class
