''' <summary>
''' The action after converting: the choice in TaskControl reaches the countdown, which gives the
''' action back to be run. No test runs a shut down, lock or sleep: they stop at the action.
''' </summary>
Public Class AfterConvertTests
    Implements IDisposable

    Private ReadOnly _finish As Integer = AppSettings.ConvertFinishTask
    Private ReadOnly _seconds As Integer = AppSettings.ExeOperationTime

    Public Sub New()
        AppSettings.ExeOperationTime = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettings.ConvertFinishTask = _finish
        AppSettings.ExeOperationTime = _seconds
    End Sub

    <Fact>
    Public Sub ChosenActionRunsOutOfTheCountdown()
        Using menu As New TaskControl
            menu.CreateControl()
            ' The item that loses its check is drawn again, without its highlight.
            Dim redrawn = False
            AddHandler menu.miDoNothing.Invalidated, Sub() redrawn = True
            TestMedia.Click(menu.miShutdown)
            Assert.True(menu.miShutdown.Checked)
            Assert.False(menu.miDoNothing.Checked)
            Assert.True(redrawn)
        End Using
        Assert.Equal(CInt(AppSettings.FinishTask.Shutdown), AppSettings.ConvertFinishTask)

        Dim shown As FormScheduleTaskCountDown = Nothing
        Dialogs.WhenShown(Of FormScheduleTaskCountDown)(Sub(countDown) shown = countDown)
        Assert.Equal(AppSettings.FinishTask.Shutdown, FormScheduleTaskCountDown.CountDownFinishTask(Nothing))
        Assert.Equal(AppSettings.FinishTask.Shutdown, shown.FinishTask)
    End Sub

    <Fact>
    Public Sub CancellingTheCountdownCancelsTheAction()
        AppSettings.ExeOperationTime = 30
        AppSettings.ConvertFinishTask = AppSettings.FinishTask.Sleep
        Dialogs.WhenShown(Of FormScheduleTaskCountDown)(Sub(countDown) countDown.btnCancel.PerformClick())
        Assert.Equal(AppSettings.FinishTask.None, FormScheduleTaskCountDown.CountDownFinishTask(Nothing))
    End Sub

End Class
