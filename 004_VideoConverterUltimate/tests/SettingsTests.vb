''' <summary>
''' The settings job: settings saved to a file and loaded back through AppSettings.Save/Load, the
''' settings page writing them, and its rule on output folders.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "SettingsTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _output As String = AppSettings.OutputDirectory_Convert
    Private ReadOnly _snapShot As String = AppSettings.OutputDirectory_SnapShot
    Private ReadOnly _confirmOnDelete As Boolean = AppSettings.ConfirmOnDelete
    Private ReadOnly _finish As Integer = AppSettings.ConvertFinishTask

    Public Sub New()
        Directory.CreateDirectory(_dir)
        AppSettings.OutputDirectory_SnapShot = _dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettings.OutputDirectory_Convert = _output
        AppSettings.OutputDirectory_SnapShot = _snapShot
        AppSettings.ConfirmOnDelete = _confirmOnDelete
        AppSettings.ConvertFinishTask = _finish
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub SavedSettingsLoadBack()
        Dim file = Path.Combine(_dir, "ProgramData.xml")
        AppSettings.OutputDirectory_Convert = Path.Combine(_dir, "videos")
        AppSettings.ConfirmOnDelete = True
        AppSettings.ConvertFinishTask = AppSettings.FinishTask.Lock
        AppSettings.Save(file)

        AppSettings.OutputDirectory_Convert = "elsewhere"
        AppSettings.ConfirmOnDelete = False
        AppSettings.ConvertFinishTask = AppSettings.FinishTask.None
        AppSettings.Load(file)

        Assert.Equal(Path.Combine(_dir, "videos"), AppSettings.OutputDirectory_Convert)
        Assert.Equal(Path.Combine(_dir, "videos"), Settings.SaveToFolderPath)
        Assert.True(AppSettings.ConfirmOnDelete)
        Assert.Equal(CInt(AppSettings.FinishTask.Lock), AppSettings.ConvertFinishTask)
    End Sub

    <Fact>
    Public Sub SettingsPageShowsAndSavesTheSettings()
        AppSettings.OutputDirectory_Convert = Path.Combine(_dir, "before")
        Using page As New ConvertSettingsTabPage
            page.CreateControl()
            Assert.Equal(Path.Combine(_dir, "before"), page.txtConvertFolder.Text)

            page.txtConvertFolder.Text = Path.Combine(_dir, "after")
            page.chkConfirmOnDelete.Checked = Not _confirmOnDelete
            Assert.True(page.SaveConfigs())
        End Using
        Assert.Equal(Path.Combine(_dir, "after"), AppSettings.OutputDirectory_Convert)
        Assert.True(Directory.Exists(Path.Combine(_dir, "after")))
        Assert.Equal(Not _confirmOnDelete, AppSettings.ConfirmOnDelete)
    End Sub

    <Fact>
    Public Sub BadOutputFolderIsRefusedWithTheSavePathError()
        AppSettings.OutputDirectory_Convert = Path.Combine(_dir, "kept")
        Dim aFile = Path.Combine(_dir, "file.txt")
        File.WriteAllText(aFile, "")
        Using page As New ConvertSettingsTabPage
            page.CreateControl()
            For Each folder In {"relative" & Path.DirectorySeparatorChar & "videos", Path.Combine(aFile, "videos")}
                page.txtConvertFolder.Text = folder
                Dim message As String = Nothing
                Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                                      message = box.lbMessage.Text
                                                      box.btnOK.PerformClick()
                                                  End Sub)
                Assert.False(page.SaveConfigs())
                Assert.Equal(Resource.String_Result_SavePath_Error, message)
            Next
        End Using
        Assert.Equal(Path.Combine(_dir, "kept"), AppSettings.OutputDirectory_Convert)
    End Sub

End Class
