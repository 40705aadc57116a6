<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubConvertItem
    Inherits System.Windows.Forms.UserControl

    'UserControl は コンポーネント一覧をクリーンアップするために Dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.imgDuration = New VideoConverterUltimate.PictureBoxEx
        Me.lbDuration = New VideoConverterUltimate.CustLabel
        Me.lbSize = New VideoConverterUltimate.CustLabel
        Me.imgFileSize = New VideoConverterUltimate.PictureBoxEx
        Me.lbResolution = New VideoConverterUltimate.CustLabel
        Me.imgResolution = New VideoConverterUltimate.PictureBoxEx
        Me.lbFormat = New VideoConverterUltimate.CustLabel
        Me.imgFormat = New VideoConverterUltimate.PictureBoxEx
        Me.lbTitile = New VideoConverterUltimate.CustLabel
        Me.btnConvertType = New VideoConverterUltimate.Controls.ImageButton
        CType(Me.imgDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFileSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgResolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnConvertType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgDuration
        '
        Me.imgDuration.BackColor = System.Drawing.Color.Transparent
        Me.imgDuration.ImageLocation = Nothing
        Me.imgDuration.Location = New System.Drawing.Point(9, 41)
        Me.imgDuration.Name = "imgDuration"
        Me.imgDuration.Size = New System.Drawing.Size(17, 17)
        Me.imgDuration.TabIndex = 21
        Me.imgDuration.TabStop = False
        '
        'lbDuration
        '
        Me.lbDuration.AutoEllipsis = True
        Me.lbDuration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbDuration.Location = New System.Drawing.Point(26, 37)
        Me.lbDuration.Name = "lbDuration"
        Me.lbDuration.Size = New System.Drawing.Size(103, 17)
        Me.lbDuration.TabIndex = 20
        Me.lbDuration.Text = "00:00:00.000"
        Me.lbDuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSize
        '
        Me.lbSize.AutoEllipsis = True
        Me.lbSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbSize.Location = New System.Drawing.Point(26, 17)
        Me.lbSize.Name = "lbSize"
        Me.lbSize.Size = New System.Drawing.Size(103, 18)
        Me.lbSize.TabIndex = 14
        Me.lbSize.Text = "100MB"
        Me.lbSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgFileSize
        '
        Me.imgFileSize.BackColor = System.Drawing.Color.Transparent
        Me.imgFileSize.ImageLocation = Nothing
        Me.imgFileSize.Location = New System.Drawing.Point(9, 21)
        Me.imgFileSize.Name = "imgFileSize"
        Me.imgFileSize.Size = New System.Drawing.Size(15, 14)
        Me.imgFileSize.TabIndex = 13
        Me.imgFileSize.TabStop = False
        '
        'lbResolution
        '
        Me.lbResolution.AutoEllipsis = True
        Me.lbResolution.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbResolution.Location = New System.Drawing.Point(135, 37)
        Me.lbResolution.Name = "lbResolution"
        Me.lbResolution.Size = New System.Drawing.Size(95, 17)
        Me.lbResolution.TabIndex = 12
        Me.lbResolution.Text = "1920*1080"
        Me.lbResolution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgResolution
        '
        Me.imgResolution.BackColor = System.Drawing.Color.Transparent
        Me.imgResolution.ImageLocation = Nothing
        Me.imgResolution.Location = New System.Drawing.Point(118, 41)
        Me.imgResolution.Name = "imgResolution"
        Me.imgResolution.Size = New System.Drawing.Size(17, 17)
        Me.imgResolution.TabIndex = 11
        Me.imgResolution.TabStop = False
        '
        'lbFormat
        '
        Me.lbFormat.AutoEllipsis = True
        Me.lbFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbFormat.Location = New System.Drawing.Point(135, 17)
        Me.lbFormat.Name = "lbFormat"
        Me.lbFormat.Size = New System.Drawing.Size(95, 18)
        Me.lbFormat.TabIndex = 10
        Me.lbFormat.Text = "rmvb"
        Me.lbFormat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgFormat
        '
        Me.imgFormat.BackColor = System.Drawing.Color.Transparent
        Me.imgFormat.ImageLocation = Nothing
        Me.imgFormat.Location = New System.Drawing.Point(118, 21)
        Me.imgFormat.Name = "imgFormat"
        Me.imgFormat.Size = New System.Drawing.Size(14, 14)
        Me.imgFormat.TabIndex = 9
        Me.imgFormat.TabStop = False
        '
        'lbTitile
        '
        Me.lbTitile.AutoEllipsis = True
        Me.lbTitile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTitile.Location = New System.Drawing.Point(27, 0)
        Me.lbTitile.Name = "lbTitile"
        Me.lbTitile.Size = New System.Drawing.Size(203, 18)
        Me.lbTitile.TabIndex = 4
        Me.lbTitile.Text = "analyne Theme US 2010.rmvb"
        Me.lbTitile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnConvertType
        '
        Me.btnConvertType.BorderRadius = 3
        Me.btnConvertType.Location = New System.Drawing.Point(5, 3)
        Me.btnConvertType.Name = "btnConvertType"
        Me.btnConvertType.Size = New System.Drawing.Size(16, 16)
        Me.btnConvertType.TabIndex = 0
        '
        'SubConvertItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.imgDuration)
        Me.Controls.Add(Me.lbDuration)
        Me.Controls.Add(Me.lbSize)
        Me.Controls.Add(Me.imgFileSize)
        Me.Controls.Add(Me.lbResolution)
        Me.Controls.Add(Me.imgResolution)
        Me.Controls.Add(Me.lbFormat)
        Me.Controls.Add(Me.imgFormat)
        Me.Controls.Add(Me.lbTitile)
        Me.Controls.Add(Me.btnConvertType)
        Me.Name = "SubConvertItem"
        Me.Size = New System.Drawing.Size(232, 58)
        CType(Me.imgDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFileSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgResolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnConvertType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgDuration As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents lbDuration As VideoConverterUltimate.CustLabel
    Friend WithEvents lbSize As VideoConverterUltimate.CustLabel
    Friend WithEvents imgFileSize As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents lbResolution As VideoConverterUltimate.CustLabel
    Friend WithEvents imgResolution As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents lbFormat As VideoConverterUltimate.CustLabel
    Friend WithEvents imgFormat As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents lbTitile As VideoConverterUltimate.CustLabel
    Friend WithEvents btnConvertType As VideoConverterUltimate.Controls.ImageButton

End Class
