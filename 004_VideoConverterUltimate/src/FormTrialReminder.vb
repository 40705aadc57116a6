''' <summary>
''' Trial reminder dialog. Purchase and Register leave it open; only Evaluate closes it.
''' </summary>
Public Class FormTrialReminder
    Private Shared ReadOnly seperatorPen As Pen = New Pen(Color.FromArgb(242, 242, 242))
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        UpdateLanguage()
    End Sub

    Private Sub LoadSkins()
    End Sub

    Private Sub UpdateLanguage()
        SetLimit1Text()
        SetLimit2Text()
    End Sub

    ''' <summary>
    ''' The first limit matches the Evaluate button: a trial converts 3 minutes, shown highlighted.
    ''' </summary>
    Private Sub SetLimit1Text()
        lbLimit1.SetTexts({GetSysString("Convert")}, {GetSysString("3 minutes")})
    End Sub
    Private Sub SetLimit2Text()
        lbLimit2.Text = GetSysString(lbLimit2.Text)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        ' Puts focus on the content panel, a tab stop in the designer, instead of leaving it on
        ' one of the buttons.
        pnlContent.Focus()
    End Sub
 
    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        VersionRes.PurchaseNow(VersionRes.GetProductName(), "VCU-Old-Purchase")
        AppCore.BuyInfo.OpenURL(AppCore.BuyInfo.GetBuyNowUrl(), True)
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        ' Evaluating only closes the dialog; no trial time is tracked here.
        Me.Close()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        VersionRes.OpenAuthorizeForm()
        Using fr As New FormRegister
            fr.ShowDialog(Me)
        End Using
    End Sub

    Private Sub pnlContent_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub UpdateLayout()
    End Sub

    ''' <summary>
    ''' Shows the reminder over caller until Evaluate closes it.
    ''' </summary>
    Public Shared Sub TrialWarn(ByVal caller As System.Windows.Forms.Form)
        Using reminder As New FormTrialReminder
            reminder.ShowDialog(caller)
        End Using
    End Sub
End Class
