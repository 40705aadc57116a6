' Shows a modal countdown before the action chosen for after converting runs. The shared function
' reads the configured action, shows this dialog, and turns an OK result into that action and any
' other result into None. A one-second timer counts the remaining seconds down, redraws the
' message on each tick, and closes the dialog with OK when the count reaches zero. The buttons end
' the countdown early with OK or Cancel.
Imports AppCore
Imports CommonUtility

Public Class FormScheduleTaskCountDown
    Inherits FormSkinFramePop
    ''' <summary>
    ''' Seconds to count down, taken from AppSettings.ExeOperationTime; the parameterless
    ''' constructor leaves it at 0.
    ''' </summary>
    Private ReadOnly countDown As Integer
    Private tickCount As Integer
    ''' <summary>
    ''' Makes sure the timer sets the OK result only once.
    ''' </summary>
    Private exeTask As Boolean

    Public Property FinishTask As AppSettings.FinishTask

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(task As AppSettings.FinishTask)
        InitializeComponent()
        Me.countDown = AppSettings.ExeOperationTime
        Me.tickCount = Me.countDown

        Me.FinishTask = task
    End Sub

    ''' <summary>
    ''' Counts down the action chosen for after converting (AppSettings.ConvertFinishTask) and gives
    ''' it back when the countdown runs out or OK is pressed; Cancel gives None. With no action
    ''' chosen nothing is shown.
    ''' </summary>
    Public Shared Function CountDownFinishTask(ByVal owner As IWin32Window) As AppSettings.FinishTask
        Dim task As AppSettings.FinishTask = AppSettings.ConvertFinishTask
        If task = AppSettings.FinishTask.None Then Return task
        Using countDown As New FormScheduleTaskCountDown(task)
            Return If(countDown.ShowDialog(owner) = DialogResult.OK, task, AppSettings.FinishTask.None)
        End Using
    End Function

    Private Sub LoadSkins()
    End Sub

    Private Sub UpdateLanguage()
        Me.Text = ResStrings.lbScheduleTaskSetting
        btnOK.Text = GetSysString("OK")
        btnCancel.Text = GetSysString("CANCEL")
    End Sub

    Protected Overrides Sub OnCloseButtonClicked()
        MyBase.OnCloseButtonClicked()
    End Sub


    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        UpdateLanguage()
        UpdateDesc()

        ' The timer starts in OnShown, so the countdown begins only after the dialog is visible.
        Me.Timer1.Interval = 1000
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)

        Me.Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.tickCount -= 1
        UpdateDesc()

        ' Using <= also covers a start of zero: tickCount drops to -1 on the first tick, so the
        ' dialog closes with OK after one second.
        If Me.tickCount <= 0 Then
            Me.Timer1.Stop()

            If Not Me.exeTask Then
                Me.exeTask = True
                DialogResult = Windows.Forms.DialogResult.OK
            End If

            Me.Close()
        End If
    End Sub

    Private Sub UpdateDesc()
        ' The count is padded to two digits, so 5 shows as "05" and 120 stays "120".
        Me.lbDesc.RichText = If(Me.FinishTask = AppSettings.FinishTask.None, ResStrings.lbScheduleTaskMessageNONE,
             ResStrings.lbScheduleTaskMessage.Replace("<time>", "<<|br|Underline:true|FontColor:#FF5500>>" + Me.FinishTask.ToText() + "<</br>>").
             Replace("<countdown>", "<<|br|Underline:true|FontColor:#FF5500>>" + tickCount.ToString().PadLeft(2, "0") + "<</br>>"))
    End Sub

    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)

        ' Stops the timer so that no tick runs after the form has closed.
        Me.Timer1.Stop()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
