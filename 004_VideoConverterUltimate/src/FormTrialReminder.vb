''' <summary>
''' Trial reminder dialog. Purchase and Register leave it open; only Evaluate closes it.
''' </summary>
Public Class FormTrialReminder
    Private Shared ReadOnly seperatorPen As Pen = New Pen(Color.FromArgb(242, 242, 242))
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub LoadSkins()
    End Sub

    Private Sub UpdateLanguage()
    End Sub

    Private Sub SetLimit1Text()
        
    End Sub
    Private Sub SetLimit2Text()
        
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        ' Puts focus on the content panel, a tab stop in the designer, instead of leaving it on
        ' one of the buttons.
        pnlContent.Focus()
    End Sub
 
    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        VersionRes.PurchaseNow(VersionRes.GetProductName(), "VCU-Old-Purchase")
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        ' Evaluating only closes the dialog; no trial time is tracked here.
        Me.Close()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        VersionRes.OpenAuthorizeForm()
    End Sub

    Private Sub pnlContent_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub UpdateLayout()
    End Sub

    Public Shared Sub TrialWarn(ByVal caller As System.Windows.Forms.Form)
    End Sub
End Class
