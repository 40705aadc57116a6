' Settings dialog that hosts option pages in a panel, each paired with a title label and keyed by
' PageIndex. On load it builds the pages and shows the Convert page. OK asks each page that needs
' saving to save, then persists AppSettings, and the form stays open if a page's save fails.
' Cancel just closes.
Imports log4net
Partial Public Class FormSetting
    Inherits FormSkinFramePop
    Private Shared ReadOnly s_log As ILog = LogManager.GetLogger(GetType(FormSetting))
    ''' <summary>
    ''' One form instance is reused to save memory
    ''' </summary>
    Private Shared showingInstance As FormSetting = Nothing

    Public Enum PageIndex
        Convert
    End Enum

    Private Class TabPageCtrls
        Public Property TabPage() As SettingsTabPage
        Public Property TileLabel() As Label
    End Class
    Private optCtrls As Dictionary(Of PageIndex, TabPageCtrls)
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        UpdateLanguage()
    End Sub
    Private Sub LoadSkins()
    End Sub
    Private Sub UpdateLanguage()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If Not SaveAllConfigs() Then
            ' Clearing DialogResult keeps a modal dialog from closing after a failed save.
            DialogResult = DialogResult.None
            Return
        End If
        Me.Close()
    End Sub
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        UpdateLayout()
        ' optCtrls is created here, so SelectPage and SaveAllConfigs work only after the form has
        ' loaded.
        InitializeOptionsPages()
    End Sub

    Private Sub InitializeOptionsPages()
        optCtrls = New Dictionary(Of PageIndex, TabPageCtrls) From {
            {PageIndex.Convert, New TabPageCtrls With {.TabPage = New ConvertSettingsTabPage With {.Dock = DockStyle.Fill}, .TileLabel = lbConvert}}}
        For Each pc In optCtrls.Values
            pnlPages.Controls.Add(pc.TabPage)
        Next
        SelectPage(PageIndex.Convert)
    End Sub

    Private Sub SelectPage(ByVal pageIndex As PageIndex)
        For Each kv In optCtrls
            ' Only the chosen page is visible, and its label gets ControlText while the others get
            ' GrayText.
            kv.Value.TabPage.Visible = kv.Key = pageIndex
            kv.Value.TileLabel.ForeColor = If(kv.Key = pageIndex, SystemColors.ControlText, SystemColors.GrayText)
        Next
    End Sub
    Private Sub UpdateLayout()
    End Sub
    Private Function SaveAllConfigs() As Boolean
        For Each pc In optCtrls.Values
            ' The first failed save returns False at once, skipping later pages and
            ' AppSettings.Save.
            If pc.TabPage.NeedSaveConfig AndAlso Not pc.TabPage.SaveConfigs() Then Return False
        Next
        AppSettings.Save()
        Return True
    End Function
End Class
