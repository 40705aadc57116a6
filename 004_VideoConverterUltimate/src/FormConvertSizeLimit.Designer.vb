<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConvertSizeLimit
    Inherits FormSkinFramePop

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        
    End Sub
    Friend WithEvents radAuto As CustRadioButton
    Friend WithEvents radCustom As CustRadioButton
    Private WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As RoundButton
    Friend WithEvents btnCancel As RoundButton
    Friend WithEvents LbSize As CustLabel
    Friend WithEvents TxtSize As RoundTextBox
End Class
