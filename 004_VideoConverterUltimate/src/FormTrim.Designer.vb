<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTrim
    Inherits VideoConverterUltimate.FormSkinFramePop

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTrim))
        Me.pnltop = New VideoConverterUltimate.CustPanel()
        Me.picPlayer = New VideoConverterUltimate.PicturePlayer()
        Me.pnlBottom = New VideoConverterUltimate.CustPanel()
        Me.btnOK = New VideoConverterUltimate.RoundButton()
        Me.btnCancel = New VideoConverterUltimate.RoundButton()
        Me.pnlPlayer = New VideoConverterUltimate.CustPanel()
        Me.lbTotalTime = New VideoConverterUltimate.CustLabel()
        Me.btnPre = New VideoConverterUltimate.ImageButtonTran()
        Me.btnNext = New VideoConverterUltimate.ImageButtonTran()
        Me.btnPlay = New VideoConverterUltimate.Controls.ImageCheckBox()
        Me.tbProgressBar = New VideoConverterUltimate.Controls.Custom.CustTrackBar()
        Me.btnPlayerVolume = New VideoConverterUltimate.Controls.ImageVolumeButton()
        Me.pnlleft = New VideoConverterUltimate.CustPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnReset = New VideoConverterUltimate.Controls.ImageButton()
        Me.ImageLine4 = New VideoConverterUltimate.ImageLine()
        Me.cmbTrimPreferences = New VideoConverterUltimate.RoundDropDownList()
        Me.ComboBoxEx1 = New VideoConverterUltimate.ComboBoxEx()
        Me.lbTrimPreferences = New VideoConverterUltimate.CustLabel()
        Me.btnTrimAddTrim = New VideoConverterUltimate.Controls.ImageButton()
        Me.lbTrimStart = New VideoConverterUltimate.CustLabel()
        Me.lbTrimStop = New VideoConverterUltimate.CustLabel()
        Me.UpDownTrimStop = New VideoConverterUltimate.Controls.Custom.UpDownBoxTime()
        Me.UpDownTrimStart = New VideoConverterUltimate.Controls.Custom.UpDownBoxTime()
        Me.pnltop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlleft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnltop
        '
        resources.ApplyResources(Me.pnltop, "pnltop")
        Me.pnltop.Controls.Add(Me.btnReset)
        Me.pnltop.Controls.Add(Me.ImageLine4)
        Me.pnltop.Controls.Add(Me.cmbTrimPreferences)
        Me.pnltop.Controls.Add(Me.ComboBoxEx1)
        Me.pnltop.Controls.Add(Me.lbTrimPreferences)
        Me.pnltop.Controls.Add(Me.btnTrimAddTrim)
        Me.pnltop.Controls.Add(Me.lbTrimStart)
        Me.pnltop.Controls.Add(Me.lbTrimStop)
        Me.pnltop.Controls.Add(Me.UpDownTrimStop)
        Me.pnltop.Controls.Add(Me.UpDownTrimStart)
        Me.pnltop.Name = "pnltop"
        '
        'picPlayer
        '
        resources.ApplyResources(Me.picPlayer, "picPlayer")
        Me.picPlayer.BackColor = System.Drawing.Color.Transparent
        Me.picPlayer.CanDrawControlBox = True
        Me.picPlayer.FitToScreenWindow = True
        Me.picPlayer.Name = "picPlayer"
        '
        'pnlBottom
        '
        resources.ApplyResources(Me.pnlBottom, "pnlBottom")
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Name = "pnlBottom"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'pnlPlayer
        '
        resources.ApplyResources(Me.pnlPlayer, "pnlPlayer")
        Me.pnlPlayer.Name = "pnlPlayer"
        '
        'lbTotalTime
        '
        resources.ApplyResources(Me.lbTotalTime, "lbTotalTime")
        Me.lbTotalTime.ForeColor = System.Drawing.Color.White
        Me.lbTotalTime.Name = "lbTotalTime"
        '
        'btnPre
        '
        resources.ApplyResources(Me.btnPre, "btnPre")
        Me.btnPre.BackColor = System.Drawing.Color.Transparent
        Me.btnPre.DrawText = False
        Me.btnPre.MouseClickImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview05
        Me.btnPre.MouseDownImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview05
        Me.btnPre.MouseMoveImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview05
        Me.btnPre.Name = "btnPre"
        Me.btnPre.NormalImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview01
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.DrawText = False
        Me.btnNext.MouseClickImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview17
        Me.btnNext.MouseDownImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview17
        Me.btnNext.MouseMoveImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview17
        Me.btnNext.Name = "btnNext"
        Me.btnNext.NormalImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Preview13
        '
        'btnPlay
        '
        resources.ApplyResources(Me.btnPlay, "btnPlay")
        Me.btnPlay.BackColor = System.Drawing.Color.Transparent
        Me.btnPlay.Checked = False
        Me.btnPlay.Name = "btnPlay"
        '
        'tbProgressBar
        '
        resources.ApplyResources(Me.tbProgressBar, "tbProgressBar")
        Me.tbProgressBar.BackColor = System.Drawing.Color.Transparent
        Me.tbProgressBar.LargeChange = 5L
        Me.tbProgressBar.Maximum = 100L
        Me.tbProgressBar.Name = "tbProgressBar"
        Me.tbProgressBar.Value = 0L
        '
        'btnPlayerVolume
        '
        resources.ApplyResources(Me.btnPlayerVolume, "btnPlayerVolume")
        Me.btnPlayerVolume.BackColor = System.Drawing.Color.Transparent
        Me.btnPlayerVolume.Name = "btnPlayerVolume"
        Me.btnPlayerVolume.Volume = 0.5R
        '
        'pnlleft
        '
        resources.ApplyResources(Me.pnlleft, "pnlleft")
        Me.pnlleft.Controls.Add(Me.picPlayer)
        Me.pnlleft.DockType = VideoConverterUltimate.PanelDockStyle.Left
        Me.pnlleft.Name = "pnlleft"
        '
        'btnReset
        '
        Me.btnReset.DrawText = True
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.btnReset.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.ToolTip1.SetToolTip(Me.btnReset, resources.GetString("btnReset.ToolTip"))
        Me.btnReset.TransImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.Reset00
        '
        'ImageLine4
        '
        resources.ApplyResources(Me.ImageLine4, "ImageLine4")
        Me.ImageLine4.Image = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.vertline
        Me.ImageLine4.Name = "ImageLine4"
        '
        'cmbTrimPreferences
        '
        Me.cmbTrimPreferences.ArrowBackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.cmbTrimPreferences.ArrowForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.cmbTrimPreferences, "cmbTrimPreferences")
        Me.cmbTrimPreferences.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cmbTrimPreferences.DropDownHeight = 106
        Me.cmbTrimPreferences.DropDownWidth = 121
        Me.cmbTrimPreferences.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrimPreferences.ItemHeight = 17
        Me.cmbTrimPreferences.Name = "cmbTrimPreferences"
        Me.cmbTrimPreferences.SelectFlatBorderColor = System.Drawing.Color.Red
        Me.cmbTrimPreferences.SelectFlatInsideBorderColor = System.Drawing.Color.Black
        Me.cmbTrimPreferences.Sorted = True
        '
        'ComboBoxEx1
        '
        Me.ComboBoxEx1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBoxEx1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ComboBoxEx1, "ComboBoxEx1")
        Me.ComboBoxEx1.ItemHeight = 17
        Me.ComboBoxEx1.Name = "ComboBoxEx1"
        Me.ComboBoxEx1.SelectedColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ComboBoxEx1.SelectedColor2 = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ComboBoxEx1.Sorted = True
        '
        'lbTrimPreferences
        '
        resources.ApplyResources(Me.lbTrimPreferences, "lbTrimPreferences")
        Me.lbTrimPreferences.ForeColor = System.Drawing.Color.White
        Me.lbTrimPreferences.Name = "lbTrimPreferences"
        '
        'btnTrimAddTrim
        '
        Me.btnTrimAddTrim.DrawText = True
        resources.ApplyResources(Me.btnTrimAddTrim, "btnTrimAddTrim")
        Me.btnTrimAddTrim.Name = "btnTrimAddTrim"
        Me.btnTrimAddTrim.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.btnTrimAddTrim.TransImage = Global.VideoConverterUltimate.My.Resources.ResourcesDLL.BtnAddClip
        '
        'lbTrimStart
        '
        resources.ApplyResources(Me.lbTrimStart, "lbTrimStart")
        Me.lbTrimStart.ForeColor = System.Drawing.Color.White
        Me.lbTrimStart.Name = "lbTrimStart"
        '
        'lbTrimStop
        '
        resources.ApplyResources(Me.lbTrimStop, "lbTrimStop")
        Me.lbTrimStop.ForeColor = System.Drawing.Color.White
        Me.lbTrimStop.Name = "lbTrimStop"
        '
        'UpDownTrimStop
        '
        resources.ApplyResources(Me.UpDownTrimStop, "UpDownTrimStop")
        Me.UpDownTrimStop.Name = "UpDownTrimStop"
        '
        'UpDownTrimStart
        '
        resources.ApplyResources(Me.UpDownTrimStart, "UpDownTrimStart")
        Me.UpDownTrimStart.Name = "UpDownTrimStart"
        '
        'FormTrim
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlleft)
        Me.Controls.Add(Me.tbProgressBar)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.btnPlayerVolume)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPre)
        Me.Controls.Add(Me.lbTotalTime)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnltop)
        Me.Name = "FormTrim"
        Me.SystemBoxFore = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnltop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlleft.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnltop As VideoConverterUltimate.CustPanel
    Friend WithEvents picPlayer As VideoConverterUltimate.PicturePlayer
    Friend WithEvents pnlBottom As VideoConverterUltimate.CustPanel
    Friend WithEvents btnOK As VideoConverterUltimate.RoundButton
    Friend WithEvents btnCancel As VideoConverterUltimate.RoundButton
    Friend WithEvents pnlPlayer As VideoConverterUltimate.CustPanel
    Friend WithEvents lbTotalTime As VideoConverterUltimate.CustLabel
    Friend WithEvents btnPre As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents btnNext As VideoConverterUltimate.ImageButtonTran
    Friend WithEvents btnPlay As VideoConverterUltimate.Controls.ImageCheckBox
    Friend WithEvents tbProgressBar As VideoConverterUltimate.Controls.Custom.CustTrackBar
    Friend WithEvents btnPlayerVolume As VideoConverterUltimate.Controls.ImageVolumeButton
    Friend WithEvents pnlleft As VideoConverterUltimate.CustPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnReset As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents ImageLine4 As VideoConverterUltimate.ImageLine
    Friend WithEvents cmbTrimPreferences As VideoConverterUltimate.RoundDropDownList
    Friend WithEvents ComboBoxEx1 As VideoConverterUltimate.ComboBoxEx
    Friend WithEvents lbTrimPreferences As VideoConverterUltimate.CustLabel
    Friend WithEvents btnTrimAddTrim As VideoConverterUltimate.Controls.ImageButton
    Friend WithEvents lbTrimStart As VideoConverterUltimate.CustLabel
    Friend WithEvents lbTrimStop As VideoConverterUltimate.CustLabel
    Friend WithEvents UpDownTrimStop As VideoConverterUltimate.Controls.Custom.UpDownBoxTime
    Friend WithEvents UpDownTrimStart As VideoConverterUltimate.Controls.Custom.UpDownBoxTime
End Class
