''' <summary>
''' The About dialog: product, version and copyright. Register raises RegisterClick; OK closes.
''' </summary>
Public Class FormAbout

    Public Event RegisterClick As EventHandler

    Public Sub New()
        InitializeComponent()

        Me.Text = AppInfo.ProductName
        lbProduct.Text = AppInfo.ProductName & " " & AppInfo.Version
        lbCopyright.Text = AppInfo.CopyRight
        btnRegister.Text = Res.LanguageInfo.GetCurLangInfo(Res.LangItem.Register)
    End Sub

    Private Sub btnRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegister.Click
        RaiseEvent RegisterClick(Me, EventArgs.Empty)
    End Sub

End Class
