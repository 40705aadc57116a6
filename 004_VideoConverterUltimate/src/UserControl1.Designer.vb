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
