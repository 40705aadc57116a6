Public Class FormConvertSizeLimit

    Public Property Custom As Boolean
    Public Property CustomSize As Double
    Public Property CustomSizeMax As Double
    Public Property CustomSizeMin As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    Private ReadOnly task As TaskItem
    Private ReadOnly seconds As Double
    Private ReadOnly audioKbps As Double

    ''' <summary>
    ''' The output size of task. The bounds are the sizes at the lowest and highest video bit rate a
    ''' custom preset offers (64 and 102400 kbps) plus the profile's audio; OK gives the task the
    ''' video bit rate that lands its output near the chosen size.
    ''' </summary>
    Public Sub New(ByVal task As TaskItem)
        Me.New()
        Me.task = task
        seconds = If(task.OutDuration > TimeSpan.Zero, task.OutDuration, task.InDuration).TotalSeconds
        audioKbps = Val(task.OutProfile?.Presets?.FirstOrDefault()?.Audio?.BitRate)
        CustomSizeMin = UtilTool.ConvertToMBFromBitRate(64 + audioKbps, seconds)
        CustomSizeMax = UtilTool.ConvertToMBFromBitRate(102400 + audioKbps, seconds)
        CustomSize = Math.Max(CustomSizeMin, Math.Min(CustomSizeMax, task.FileSize))
        If task.CustomVideoBitRate.HasValue Then CustomSize = UtilTool.ConvertToMBFromBitRate(task.CustomVideoBitRate.Value + audioKbps, seconds)
        TxtSize.Text = UtilTool.ConvertToBytesFromMB(CustomSize)
    End Sub

#Region "皮肤加载及语言更新"
    Private Sub LoadSkins()
    End Sub

    Private Sub UpdateLanguage()
        MyBase.Text = GetSysString("Custom Video Size")
        Me.radAuto.Text = GetSysString("Auto")
        Me.radCustom.Text = GetSysString("Custom")
        Me.LbSize.Text = GetSysString("Size")
        Me.btnOK.Text = GetSysString("OK")
        Me.btnCancel.Text = GetSysString("CANCEL")
        CBtnTopMost.ToolBarTip = GetSysString("Stay_Top")
        If _sys_main_form IsNot Nothing Then
            Dim l_icon As Icon = Icon.FromHandle(CType(_sys_main_form.btnDialogTransfer_Image("T_normal"), Bitmap).GetHicon())
            MyBase.SetFormIcon(l_icon)
        End If
    End Sub

#End Region

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Each load starts on Auto, and the CheckedChanged handlers then disable the size field.
        Me.radAuto.Checked = True
        Me.radCustom.Checked = False
    End Sub
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        _sys_size_form = Nothing
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The dialog is hidden rather than closed, so callers can still read Custom and CustomSize
        ' afterwards. Shown modally it also ends with its result, as Mono keeps the modal loop of a
        ' dialog that is only hidden.
        If Me.Modal AndAlso Me.DialogResult = DialogResult.None Then Me.DialogResult = DialogResult.Cancel
        Me.Visible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Custom = Me.radCustom.Checked
        If task IsNot Nothing Then task.CustomVideoBitRate = If(Custom, CInt(UtilTool.ConvertToBitRateFromMB(CustomSize, seconds) - audioKbps), New Integer?)
        If Me.Modal Then Me.DialogResult = DialogResult.OK
        Me.btnCancel_Click(Nothing, Nothing)
    End Sub

    Private Sub TxtSize_Validated(sender As Object, e As System.EventArgs) Handles TxtSize.Validated
        ' Val reads only the leading number, so empty or non-numeric text gives 0, which is then
        ' checked against the bounds like any other input.
        Dim l_size As Double = UtilTool.ConvertToMBFromBytes(Val(Me.TxtSize.Text))
        If l_size >= Me.CustomSizeMin AndAlso l_size <= Me.CustomSizeMax Then
            Me.CustomSize = l_size
        Else
            ' An out-of-range entry is replaced with the last accepted CustomSize, so callers must
            ' set CustomSize within the bounds first.
            Me.TxtSize.Text = UtilTool.ConvertToBytesFromMB(Me.CustomSize)
        End If
    End Sub

    Private Sub radAuto_CheckedChanged(sender As Object, e As EventArgs) Handles radAuto.CheckedChanged
        Me.TxtSize.Enabled = Me.radCustom.Checked
        Me.LbSize.Enabled = Me.radCustom.Checked

    End Sub

    Private Sub radCustom_CheckedChanged(sender As Object, e As EventArgs) Handles radCustom.CheckedChanged
        Me.TxtSize.Enabled = Me.radCustom.Checked
        Me.LbSize.Enabled = Me.radCustom.Checked
    End Sub
End Class
