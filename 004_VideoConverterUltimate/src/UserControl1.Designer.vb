<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl1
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
        Me.PnlLeft = New VideoConverterUltimate.CustPanel()
        Me.btnPlay = New VideoConverterUltimate.ImageButtonTran()
        Me.imgConvertState = New VideoConverterUltimate.PictureBoxEx()
        Me.imgSuccess = New VideoConverterUltimate.PictureBoxEx()
        Me.imgThumb = New VideoConverterUltimate.PictureBoxEx()
        Me.picThumb = New VideoConverterUltimate.PictureBoxEx()
        Me.PnlSource = New VideoConverterUltimate.CustPanel()
        Me.lbInpFileName = New System.Windows.Forms.Label()
        Me.PnlSourceCtrls = New VideoConverterUltimate.CustPanel()
        Me.PicInFileSize = New VideoConverterUltimate.PictureBoxEx()
        Me.lblInDuration = New System.Windows.Forms.Label()
        Me.PicInResolution = New VideoConverterUltimate.PictureBoxEx()
        Me.lblInResolution = New System.Windows.Forms.Label()
        Me.CustPanel1 = New VideoConverterUltimate.CustPanel()
        Me.btnConvertType = New VideoConverterUltimate.Controls.ImageButton()
        Me.PnlTarget = New VideoConverterUltimate.CustPanel()
        Me.lbOutFileName = New System.Windows.Forms.Label()
        Me.btnOutFileRename = New VideoConverterUltimate.ImageButtonTran()
        Me.PnlTargetCtrls = New VideoConverterUltimate.CustPanel()
        Me.imgOutFormat = New VideoConverterUltimate.PictureBoxEx()
        Me.lbOutFormat = New System.Windows.Forms.Label()
        Me.imgOutResolution = New VideoConverterUltimate.PictureBoxEx()
        Me.lbOutResolution = New System.Windows.Forms.Label()
        Me.imgOutDuration = New VideoConverterUltimate.PictureBoxEx()
        Me.lbOutDuration = New System.Windows.Forms.Label()
        Me.imgOutFileSize = New VideoConverterUltimate.PictureBoxEx()
        Me.lbOutFileSize = New System.Windows.Forms.Label()
        Me.PicOutResolution = New VideoConverterUltimate.PictureBoxEx()
        Me.PicOutDuration = New VideoConverterUltimate.PictureBoxEx()
        Me.lblOutFormat = New System.Windows.Forms.Label()
        Me.lblOutDuration = New System.Windows.Forms.Label()
        Me.pnlEdit = New VideoConverterUltimate.CustPanel()
        Me.btnTrim = New VideoConverterUltimate.ImageButtonTran()
        Me.btnCrop = New VideoConverterUltimate.ImageButtonTran()
        Me.btnEffect = New VideoConverterUltimate.ImageButtonTran()
        Me.btnSize = New VideoConverterUltimate.Controls.ImageButton()
        Me.pnlcmbs = New VideoConverterUltimate.CustTableLayoutPanel()
        Me.cmbSubtitle = New VideoConverterUltimate.GImageComboBox()
        Me.cmbAudio = New VideoConverterUltimate.GImageComboBox()
        Me.GImageComboBox1 = New VideoConverterUltimate.GImageComboBox()
        Me.GImageComboBox2 = New VideoConverterUltimate.GImageComboBox()
        Me.CustPanel2 = New VideoConverterUltimate.CustPanel()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblElapsedTime = New System.Windows.Forms.Label()
        Me.lblRemainingTime = New System.Windows.Forms.Label()
        Me.btnConvert = New VideoConverterUltimate.Controls.ImageButton()
        Me.btnRemove = New VideoConverterUltimate.ImageButtonTran()
        Me.SuspendLayout()
        'PnlLeft
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(130, 100)
        Me.PnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        'btnPlay
        Me.btnPlay.Location = New System.Drawing.Point(53, 38)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(24, 24)
        Me.PnlLeft.Controls.Add(Me.btnPlay)
        'imgConvertState
        Me.imgConvertState.Location = New System.Drawing.Point(10, 10)
        Me.imgConvertState.Name = "imgConvertState"
        Me.imgConvertState.Size = New System.Drawing.Size(16, 16)
        Me.PnlLeft.Controls.Add(Me.imgConvertState)
        'imgSuccess
        Me.imgSuccess.Location = New System.Drawing.Point(104, 10)
        Me.imgSuccess.Name = "imgSuccess"
        Me.imgSuccess.Size = New System.Drawing.Size(16, 16)
        Me.PnlLeft.Controls.Add(Me.imgSuccess)
        'imgThumb
        Me.imgThumb.Location = New System.Drawing.Point(10, 10)
        Me.imgThumb.Name = "imgThumb"
        Me.imgThumb.Size = New System.Drawing.Size(110, 80)
        Me.imgThumb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PnlLeft.Controls.Add(Me.imgThumb)
        'picThumb
        Me.picThumb.Location = New System.Drawing.Point(10, 10)
        Me.picThumb.Name = "picThumb"
        Me.picThumb.Size = New System.Drawing.Size(110, 80)
        Me.picThumb.Visible = False
        Me.PnlLeft.Controls.Add(Me.picThumb)
        'PnlSource
        Me.PnlSource.Name = "PnlSource"
        Me.PnlSource.Size = New System.Drawing.Size(220, 100)
        Me.PnlSource.Dock = System.Windows.Forms.DockStyle.Left
        'lbInpFileName
        Me.lbInpFileName.Location = New System.Drawing.Point(5, 10)
        Me.lbInpFileName.Name = "lbInpFileName"
        Me.lbInpFileName.Size = New System.Drawing.Size(210, 20)
        Me.lbInpFileName.AutoEllipsis = True
        Me.PnlSource.Controls.Add(Me.lbInpFileName)
        'PnlSourceCtrls
        Me.PnlSourceCtrls.Location = New System.Drawing.Point(0, 40)
        Me.PnlSourceCtrls.Name = "PnlSourceCtrls"
        Me.PnlSourceCtrls.Size = New System.Drawing.Size(220, 60)
        Me.PnlSource.Controls.Add(Me.PnlSourceCtrls)
        'PicInFileSize
        Me.PicInFileSize.Location = New System.Drawing.Point(5, 5)
        Me.PicInFileSize.Name = "PicInFileSize"
        Me.PicInFileSize.Size = New System.Drawing.Size(16, 16)
        Me.PnlSourceCtrls.Controls.Add(Me.PicInFileSize)
        'lblInDuration
        Me.lblInDuration.Location = New System.Drawing.Point(25, 5)
        Me.lblInDuration.Name = "lblInDuration"
        Me.lblInDuration.Size = New System.Drawing.Size(90, 18)
        Me.PnlSourceCtrls.Controls.Add(Me.lblInDuration)
        'PicInResolution
        Me.PicInResolution.Location = New System.Drawing.Point(120, 5)
        Me.PicInResolution.Name = "PicInResolution"
        Me.PicInResolution.Size = New System.Drawing.Size(16, 16)
        Me.PnlSourceCtrls.Controls.Add(Me.PicInResolution)
        'lblInResolution
        Me.lblInResolution.Location = New System.Drawing.Point(140, 5)
        Me.lblInResolution.Name = "lblInResolution"
        Me.lblInResolution.Size = New System.Drawing.Size(75, 18)
        Me.PnlSourceCtrls.Controls.Add(Me.lblInResolution)
        'CustPanel1
        Me.CustPanel1.Name = "CustPanel1"
        Me.CustPanel1.Size = New System.Drawing.Size(40, 100)
        Me.CustPanel1.Dock = System.Windows.Forms.DockStyle.Left
        'btnConvertType
        Me.btnConvertType.Location = New System.Drawing.Point(8, 38)
        Me.btnConvertType.Name = "btnConvertType"
        Me.btnConvertType.Size = New System.Drawing.Size(24, 24)
        Me.CustPanel1.Controls.Add(Me.btnConvertType)
        'PnlTarget
        Me.PnlTarget.Name = "PnlTarget"
        Me.PnlTarget.Size = New System.Drawing.Size(240, 100)
        Me.PnlTarget.Dock = System.Windows.Forms.DockStyle.Left
        'lbOutFileName
        Me.lbOutFileName.Location = New System.Drawing.Point(5, 10)
        Me.lbOutFileName.Name = "lbOutFileName"
        Me.lbOutFileName.Size = New System.Drawing.Size(205, 20)
        Me.lbOutFileName.AutoEllipsis = True
        Me.PnlTarget.Controls.Add(Me.lbOutFileName)
        'btnOutFileRename
        Me.btnOutFileRename.Location = New System.Drawing.Point(215, 10)
        Me.btnOutFileRename.Name = "btnOutFileRename"
        Me.btnOutFileRename.Size = New System.Drawing.Size(20, 20)
        Me.PnlTarget.Controls.Add(Me.btnOutFileRename)
        'PnlTargetCtrls
        Me.PnlTargetCtrls.Location = New System.Drawing.Point(0, 40)
        Me.PnlTargetCtrls.Name = "PnlTargetCtrls"
        Me.PnlTargetCtrls.Size = New System.Drawing.Size(240, 60)
        Me.PnlTarget.Controls.Add(Me.PnlTargetCtrls)
        'imgOutFormat
        Me.imgOutFormat.Location = New System.Drawing.Point(5, 5)
        Me.imgOutFormat.Name = "imgOutFormat"
        Me.imgOutFormat.Size = New System.Drawing.Size(16, 16)
        Me.PnlTargetCtrls.Controls.Add(Me.imgOutFormat)
        'lbOutFormat
        Me.lbOutFormat.Location = New System.Drawing.Point(25, 5)
        Me.lbOutFormat.Name = "lbOutFormat"
        Me.lbOutFormat.Size = New System.Drawing.Size(90, 18)
        Me.PnlTargetCtrls.Controls.Add(Me.lbOutFormat)
        'imgOutResolution
        Me.imgOutResolution.Location = New System.Drawing.Point(120, 5)
        Me.imgOutResolution.Name = "imgOutResolution"
        Me.imgOutResolution.Size = New System.Drawing.Size(16, 16)
        Me.PnlTargetCtrls.Controls.Add(Me.imgOutResolution)
        'lbOutResolution
        Me.lbOutResolution.Location = New System.Drawing.Point(140, 5)
        Me.lbOutResolution.Name = "lbOutResolution"
        Me.lbOutResolution.Size = New System.Drawing.Size(95, 18)
        Me.PnlTargetCtrls.Controls.Add(Me.lbOutResolution)
        'imgOutDuration
        Me.imgOutDuration.Location = New System.Drawing.Point(5, 30)
        Me.imgOutDuration.Name = "imgOutDuration"
        Me.imgOutDuration.Size = New System.Drawing.Size(16, 16)
        Me.PnlTargetCtrls.Controls.Add(Me.imgOutDuration)
        'lbOutDuration
        Me.lbOutDuration.Location = New System.Drawing.Point(25, 30)
        Me.lbOutDuration.Name = "lbOutDuration"
        Me.lbOutDuration.Size = New System.Drawing.Size(90, 18)
        Me.PnlTargetCtrls.Controls.Add(Me.lbOutDuration)
        'imgOutFileSize
        Me.imgOutFileSize.Location = New System.Drawing.Point(120, 30)
        Me.imgOutFileSize.Name = "imgOutFileSize"
        Me.imgOutFileSize.Size = New System.Drawing.Size(16, 16)
        Me.PnlTargetCtrls.Controls.Add(Me.imgOutFileSize)
        'lbOutFileSize
        Me.lbOutFileSize.Location = New System.Drawing.Point(140, 30)
        Me.lbOutFileSize.Name = "lbOutFileSize"
        Me.lbOutFileSize.Size = New System.Drawing.Size(95, 18)
        Me.PnlTargetCtrls.Controls.Add(Me.lbOutFileSize)
        'PicOutResolution
        Me.PicOutResolution.Location = New System.Drawing.Point(120, 5)
        Me.PicOutResolution.Name = "PicOutResolution"
        Me.PicOutResolution.Size = New System.Drawing.Size(16, 16)
        Me.PicOutResolution.Visible = False
        Me.PnlTargetCtrls.Controls.Add(Me.PicOutResolution)
        'PicOutDuration
        Me.PicOutDuration.Location = New System.Drawing.Point(5, 30)
        Me.PicOutDuration.Name = "PicOutDuration"
        Me.PicOutDuration.Size = New System.Drawing.Size(16, 16)
        Me.PicOutDuration.Visible = False
        Me.PnlTargetCtrls.Controls.Add(Me.PicOutDuration)
        'lblOutFormat
        Me.lblOutFormat.Location = New System.Drawing.Point(25, 5)
        Me.lblOutFormat.Name = "lblOutFormat"
        Me.lblOutFormat.Size = New System.Drawing.Size(90, 18)
        Me.lblOutFormat.Visible = False
        Me.PnlTargetCtrls.Controls.Add(Me.lblOutFormat)
        'lblOutDuration
        Me.lblOutDuration.Location = New System.Drawing.Point(25, 30)
        Me.lblOutDuration.Name = "lblOutDuration"
        Me.lblOutDuration.Size = New System.Drawing.Size(90, 18)
        Me.lblOutDuration.Visible = False
        Me.PnlTargetCtrls.Controls.Add(Me.lblOutDuration)
        'pnlEdit
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(200, 100)
        Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Left
        'btnTrim
        Me.btnTrim.Location = New System.Drawing.Point(5, 10)
        Me.btnTrim.Name = "btnTrim"
        Me.btnTrim.Size = New System.Drawing.Size(30, 30)
        Me.pnlEdit.Controls.Add(Me.btnTrim)
        'btnCrop
        Me.btnCrop.Location = New System.Drawing.Point(40, 10)
        Me.btnCrop.Name = "btnCrop"
        Me.btnCrop.Size = New System.Drawing.Size(30, 30)
        Me.pnlEdit.Controls.Add(Me.btnCrop)
        'btnEffect
        Me.btnEffect.Location = New System.Drawing.Point(75, 10)
        Me.btnEffect.Name = "btnEffect"
        Me.btnEffect.Size = New System.Drawing.Size(30, 30)
        Me.pnlEdit.Controls.Add(Me.btnEffect)
        'btnSize
        Me.btnSize.Location = New System.Drawing.Point(110, 10)
        Me.btnSize.Name = "btnSize"
        Me.btnSize.Size = New System.Drawing.Size(80, 30)
        Me.pnlEdit.Controls.Add(Me.btnSize)
        'pnlcmbs
        Me.pnlcmbs.Location = New System.Drawing.Point(5, 45)
        Me.pnlcmbs.Name = "pnlcmbs"
        Me.pnlcmbs.Size = New System.Drawing.Size(190, 50)
        Me.pnlcmbs.ColumnCount = 1
        Me.pnlcmbs.RowCount = 2
        Me.pnlEdit.Controls.Add(Me.pnlcmbs)
        'cmbSubtitle
        Me.cmbSubtitle.Name = "cmbSubtitle"
        Me.cmbSubtitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlcmbs.Controls.Add(Me.cmbSubtitle)
        'cmbAudio
        Me.cmbAudio.Name = "cmbAudio"
        Me.cmbAudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlcmbs.Controls.Add(Me.cmbAudio)
        'GImageComboBox1
        Me.GImageComboBox1.Location = New System.Drawing.Point(5, 45)
        Me.GImageComboBox1.Name = "GImageComboBox1"
        Me.GImageComboBox1.Size = New System.Drawing.Size(190, 24)
        Me.GImageComboBox1.Visible = False
        Me.pnlEdit.Controls.Add(Me.GImageComboBox1)
        'GImageComboBox2
        Me.GImageComboBox2.Location = New System.Drawing.Point(5, 70)
        Me.GImageComboBox2.Name = "GImageComboBox2"
        Me.GImageComboBox2.Size = New System.Drawing.Size(190, 24)
        Me.GImageComboBox2.Visible = False
        Me.pnlEdit.Controls.Add(Me.GImageComboBox2)
        'CustPanel2
        Me.CustPanel2.Name = "CustPanel2"
        Me.CustPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        'lblProgress
        Me.lblProgress.Location = New System.Drawing.Point(5, 10)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(150, 20)
        Me.CustPanel2.Controls.Add(Me.lblProgress)
        'lblElapsedTime
        Me.lblElapsedTime.Location = New System.Drawing.Point(5, 35)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(150, 20)
        Me.CustPanel2.Controls.Add(Me.lblElapsedTime)
        'lblRemainingTime
        Me.lblRemainingTime.Location = New System.Drawing.Point(5, 60)
        Me.lblRemainingTime.Name = "lblRemainingTime"
        Me.lblRemainingTime.Size = New System.Drawing.Size(150, 20)
        Me.CustPanel2.Controls.Add(Me.lblRemainingTime)
        'btnConvert
        Me.btnConvert.Location = New System.Drawing.Point(160, 35)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(50, 30)
        Me.CustPanel2.Controls.Add(Me.btnConvert)
        'btnRemove
        Me.btnRemove.Location = New System.Drawing.Point(185, 5)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(24, 24)
        Me.CustPanel2.Controls.Add(Me.btnRemove)
        'UserControl1
        Me.Controls.Add(Me.CustPanel2)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.PnlTarget)
        Me.Controls.Add(Me.CustPanel1)
        Me.Controls.Add(Me.PnlSource)
        Me.Controls.Add(Me.PnlLeft)
        Me.BackColor = System.Drawing.Color.White
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(1000, 100)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRemainingTime As System.Windows.Forms.Label
    Friend WithEvents PnlSource As VideoConverterUltimate.CustPanel
    Friend WithEvents PnlSourceCtrls As VideoConverterUltimate.CustPanel
    Friend WithEvents lbInpFileName As System.Windows.Forms.Label
    Friend WithEvents PnlLeft As VideoConverterUltimate.CustPanel
    Friend WithEvents btnPlay As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents pnlEdit As VideoConverterUltimate.CustPanel
    Friend WithEvents btnTrim As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents btnEffect As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents btnCrop As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents imgThumb As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents GImageComboBox1 As GImageComboBox
    Friend WithEvents btnConvert As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents btnRemove As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents imgSuccess As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents PicInResolution As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents PicOutResolution As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents PicOutDuration As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents PicInFileSize As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents imgConvertState As VideoConverterUltimate.PictureBoxEx
    Friend WithEvents GImageComboBox2 As GImageComboBox
    Friend WithEvents CustPanel2 As CustPanel
    Friend WithEvents picThumb As PictureBoxEx
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents lblInResolution As Label
    Friend WithEvents lblInDuration As Label
    Friend WithEvents lblOutFormat As Label
    Friend WithEvents lblOutDuration As Label
    Friend WithEvents pnlcmbs As CustTableLayoutPanel
    Friend WithEvents btnSize As Controls.ImageButton
    Friend WithEvents cmbSubtitle As GImageComboBox
    Friend WithEvents cmbAudio As GImageComboBox
    Friend WithEvents btnOutFileRename As ImageButtonTran
    Friend WithEvents PnlTarget As CustPanel
    Friend WithEvents PnlTargetCtrls As CustPanel
    Friend WithEvents btnConvertType As Controls.ImageButton
    Friend WithEvents imgOutDuration As PictureBoxEx
    Friend WithEvents lbOutDuration As Label
    Friend WithEvents lbOutFileSize As Label
    Friend WithEvents imgOutFileSize As PictureBoxEx
    Friend WithEvents lbOutResolution As Label
    Friend WithEvents imgOutResolution As PictureBoxEx
    Friend WithEvents lbOutFormat As Label
    Friend WithEvents imgOutFormat As PictureBoxEx
    Friend WithEvents lbOutFileName As Label
    Friend WithEvents CustPanel1 As CustPanel
    Friend WithEvents lblElapsedTime As System.Windows.Forms.Label
End Class
