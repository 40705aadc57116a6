''' <summary>
''' The settings job: settings saved to a file and loaded back through AppSettings.Save/Load, the
''' settings page writing them, and its rule on output folders.
''' </summary>
Public Class SettingsTests
    Inherits TestMedia

    ''' <summary>
    ''' Field initializers run before the constructor body, so these hold the global values from
    ''' before the test changed anything. Dispose puts them back.
    ''' </summary>
    Private ReadOnly _snapShot As String = AppSettings.OutputDirectory_SnapShot
    Private ReadOnly _confirmOnDelete As Boolean = AppSettings.ConfirmOnDelete
    Private ReadOnly _finish As Integer = AppSettings.ConvertFinishTask

    Public Sub New()
        ' Snapshots go into the test's own folder, which the base Dispose deletes.
        AppSettings.OutputDirectory_SnapShot = Folder
    End Sub

    Public Overrides Sub Dispose()
        AppSettings.OutputDirectory_SnapShot = _snapShot
        AppSettings.ConfirmOnDelete = _confirmOnDelete
        AppSettings.ConvertFinishTask = _finish
        ' The base Dispose runs last: it restores the convert folder and deletes Folder.
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub SavedSettingsLoadBack()
        ' The settings file sits inside Folder, so it goes away with the folder.
        Dim file = Path.Combine(Folder, "ProgramData.xml")
        AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "videos")
        AppSettings.ConfirmOnDelete = True
        AppSettings.ConvertFinishTask = AppSettings.FinishTask.Lock
        AppSettings.Save(file)

        ' Every value is changed before Load, so the asserts can only pass if Load really restores
        ' them.
        AppSettings.OutputDirectory_Convert = "elsewhere"
        AppSettings.ConfirmOnDelete = False
        AppSettings.ConvertFinishTask = AppSettings.FinishTask.None
        AppSettings.Load(file)

        Assert.Equal(Path.Combine(Folder, "videos"), AppSettings.OutputDirectory_Convert)
        ' Loading also updates Settings.SaveToFolderPath to the loaded convert folder.
        Assert.Equal(Path.Combine(Folder, "videos"), Settings.SaveToFolderPath)
        Assert.True(AppSettings.ConfirmOnDelete)
        ' ConvertFinishTask is held as an Integer, so the enum value is compared through CInt.
        Assert.Equal(CInt(AppSettings.FinishTask.Lock), AppSettings.ConvertFinishTask)
    End Sub

    ''' <summary>
    ''' The output folder exists once the settings are loaded, even with no settings file.
    ''' </summary>
    <Fact>
    Public Sub LoadingCreatesTheOutputFolder()
        AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "new", "videos")
        ' No file exists at this path, so Load runs with no settings file to read.
        AppSettings.Load(Path.Combine(Folder, "none.xml"))
        Assert.True(Directory.Exists(Path.Combine(Folder, "new", "videos")))
    End Sub

    <Fact>
    Public Sub SettingsPageShowsAndSavesTheSettings()
        AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "before")
        Using page As New ConvertSettingsTabPage
            ' CreateControl fills the page from the settings, as showing it does.
            page.CreateControl()
            Assert.Equal(Path.Combine(Folder, "before"), page.txtConvertFolder.Text)

            page.txtConvertFolder.Text = Path.Combine(Folder, "after")
            ' The value is flipped from the one held at the start, so the change shows whatever
            ' that value was.
            page.chkConfirmOnDelete.Checked = Not _confirmOnDelete
            ' A successful save returns True and creates the chosen folder.
            Assert.True(page.SaveConfigs())
        End Using
        Assert.Equal(Path.Combine(Folder, "after"), AppSettings.OutputDirectory_Convert)
        Assert.True(Directory.Exists(Path.Combine(Folder, "after")))
        Assert.Equal(Not _confirmOnDelete, AppSettings.ConfirmOnDelete)
    End Sub

    <Fact>
    Public Sub BadOutputFolderIsRefusedWithTheSavePathError()
        AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "kept")
        Dim aFile = Path.Combine(Folder, "file.txt")
        File.WriteAllText(aFile, "")
        Using page As New ConvertSettingsTabPage
            page.CreateControl()
            ' One folder is relative, and the other lies under an existing file, so neither can be
            ' used as a folder.
            For Each badFolder In {"relative" & Path.DirectorySeparatorChar & "videos", Path.Combine(aFile, "videos")}
                page.txtConvertFolder.Text = badFolder
                Dim message As String = Nothing
                ' Every refused save shows its own box, so a fresh answer is armed on each pass.
                Dialogs.WhenShown(Of FormMsgBox)(Sub(box)
                                                      message = box.lbMessage.Text
                                                      box.btnOK.PerformClick()
                                                  End Sub)
                Assert.False(page.SaveConfigs())
                Assert.Equal(Resource.String_Result_SavePath_Error, message)
            Next
        End Using
        ' After both refusals, the folder set before the page opened is still in place.
        Assert.Equal(Path.Combine(Folder, "kept"), AppSettings.OutputDirectory_Convert)
    End Sub

End Class
