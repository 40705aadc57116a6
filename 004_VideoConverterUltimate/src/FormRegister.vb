' Registration dialog that lets the user enter an email and a registration code, keep using the
' trial, or open the purchase page. Skins are applied on load, and captions come from the current
' language once the form is first shown. Register hands both text boxes to RegisterMgr.Register.
' Success closes the dialog with OK and the trial button closes it with Cancel, so the caller can
' read the outcome from DialogResult.
Imports VideoConverterUltimate.Res

Partial Public Class FormRegister

    Public Sub New()
        Me.InitializeComponent()
    End Sub

#Region "private method"
    ''' <summary>
    ''' load skins
    ''' </summary>
    Private Sub LoadSkins()
        btnBuy.SetSkinImage(ProductRegisterSkin.btnCommon)
        btnTrial.SetSkinImage(ProductRegisterSkin.btnCommon)
        btnRegister.SetSkinImage(ProductRegisterSkin.btnCommon)

        txtEmail.SetSkinImage(ProductRegisterSkin.inputTxt)
        txtCode.SetSkinImage(ProductRegisterSkin.inputTxt)
    End Sub
    ''' <summary>
    ''' Refresh language
    ''' </summary>
    Private Sub UpdateLanguage()
        ' The form caption set here also becomes the title of the warning shown when a code is
        ' refused.
        Me.Text = LanguageInfo.GetCurLangInfo(LangItem.Register)
        lbEmail.Text = LanguageInfo.GetCurLangInfo(LangItem.YourEmail)
        lbRegisterCode.Text = LanguageInfo.GetCurLangInfo(LangItem.YourRegistrationCode)
        btnBuy.Text = LanguageInfo.GetCurLangInfo(LangItem.BuyNow)
        btnTrial.Text = LanguageInfo.GetCurLangInfo(LangItem.ContinueTrial)
        btnRegister.Text = LanguageInfo.GetCurLangInfo(LangItem.Register)
        lbNote.Text = LanguageInfo.GetCurLangInfo(LangItem.PurchaseNote)
    End Sub

#End Region

#Region "public method"

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        LoadSkins()
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        UpdateLanguage()

    End Sub

    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        ' A refused code is reported and the dialog stays open for another try.
        If Not RegisterMgr.Register(txtEmail.Text, txtCode.Text) Then
            FormMsgBox.Show(Me, GetSysString("The registration code was not accepted."), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnTrial_Click(sender As Object, e As EventArgs) Handles btnTrial.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBuy_Click(sender As Object, e As EventArgs) Handles btnBuy.Click
        ' Opening the purchase page leaves the dialog open, so the user can come back and enter a
        ' code afterwards.
        AppCore.BuyInfo.OpenURL(AppCore.BuyInfo.GetBuyNowUrl(), True)
    End Sub

#End Region

End Class
