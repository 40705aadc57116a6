Imports Apowersoft.Media.FFMpeg
Imports AppCore
Imports ProfileManager

''' <summary>
''' The convert page of the main window: the list of source files (lv_source), which takes the
''' files added or dropped on it, the profile box, the output folder (targetPath), the convert and
''' stop actions, and the status bar that counts the tasks left.
''' </summary>
Public Class ConvertTabPage
    Inherits MainTabPage

    Private ReadOnly pnlTop As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 36}
    Private WithEvents btnAdd As New Button With {.Text = AppLang.GetLang("btnAdd"), .AutoSize = True}
    Private WithEvents btnConvert As New Button With {.Text = AppLang.GetLang("btnConvert"), .AutoSize = True}
    Private WithEvents btnStop As New Button With {.Text = AppLang.GetLang("btnStop"), .AutoSize = True}
    Private ReadOnly lbTargetPath As New Label With {.AutoSize = True, .Padding = New Padding(0, 8, 0, 0)}
    Private WithEvents profileBox As New ProfileBox With {.Dock = DockStyle.Right}

    Public Sub New()
        lv_source = New ConvertPage With {.Dock = DockStyle.Fill, .AllowDrop = True}
        AddHandler lv_source.DragEnter, AddressOf lv_source_DragEnter
        AddHandler lv_source.DragDrop, AddressOf lv_source_DragDrop
        AddHandler lv_source.ControlRemoved, Sub() InitConvertStatusbar()
        pnlTop.Controls.AddRange({btnAdd, btnConvert, btnStop, lbTargetPath})
        Controls.Add(lv_source)
        Controls.Add(profileBox)
        Controls.Add(pnlTop)
        ShowTargetPath()
        ' ConverterManager.Instance converts the page that the last New stored.
        Dim manager As New ConverterManager(Me)
        ConverterManager.Instance.CurProfile = profileBox.CurProfile
    End Sub

    Public ReadOnly Property lv_source As ConvertPage

    ''' <summary>
    ''' The folder that converted files go to, as the settings hold it.
    ''' </summary>
    Public ReadOnly Property targetPath As String
        Get
            Return Settings.SaveToFolderPath
        End Get
    End Property

    ''' <summary>
    ''' The media tasks of the listed sources.
    ''' </summary>
    Public ReadOnly Property Docs As New List(Of ConvertTask)

    ''' <summary>
    ''' The main window's status bar that this page reports to.
    ''' </summary>
    Public Property ConvertStatusBar As ConvertStatusBar

    ''' <summary>
    ''' Sets the status bar's task count to the number of listed sources.
    ''' </summary>
    Public Sub InitConvertStatusbar()
        ConvertStatusBar.TaskCount = If(lv_source.ItemsList Is Nothing, 0, lv_source.ItemsList.Count)
    End Sub

    ''' <summary>
    ''' Lists each media file of filePaths with its task, which gets the current profile; a file
    ''' that the probe does not read as media is refused.
    ''' </summary>
    Public Sub AddFiles(filePaths As IEnumerable(Of String))
        For Each filePath In filePaths
            If Not TaskItem.CheckMediaInfo(filePath) Then Continue For
            Dim task As New TaskItem(filePath) With {.OutProfile = ConverterManager.Instance.CurProfile}
            task.SetTask(New ConvertTask(filePath))
            lv_source.AddItem(filePath)
            lv_source.ItemsList.Last().TaskItem = task
        Next
        InitConvertStatusbar()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Utils.GetOpenFilePaths().Subscribe(AddressOf AddFiles)
    End Sub

    Private Sub lv_source_DragEnter(sender As Object, e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lv_source_DragDrop(sender As Object, e As DragEventArgs)
        AddFiles(CType(e.Data.GetData(DataFormats.FileDrop), String()))
    End Sub

    ''' <summary>
    ''' The chosen profile goes to the rows added later and to the selected row, or to every row when
    ''' none is selected.
    ''' </summary>
    Private Sub profileBox_Click_(sender As Object, e As EventArgs) Handles profileBox.Click_
        ConverterManager.Instance.CurProfile = profileBox.CurProfile
        For Each item In If(lv_source.SelectedItem Is Nothing, lv_source.ItemsList, New List(Of ConvertItem) From {lv_source.SelectedItem})
            item.TaskItem.OutProfile = profileBox.CurProfile
        Next
    End Sub

    ''' <summary>
    ''' A double-clicked preset opens the custom preset settings; their values become the chosen
    ''' profile.
    ''' </summary>
    Private Sub profileBox_DoubleClick_(sender As Object, e As EventArgs) Handles profileBox.DoubleClick_
        If profileBox.CurProfile?.Presets Is Nothing Then Return
        Using custom As New FormSettingPreset With {.CurProfile = profileBox.CurProfile}
            If custom.ShowDialog(Me) <> DialogResult.OK Then Return
            profileBox.CurProfile = custom.CurProfile
        End Using
        profileBox_Click_(sender, e)
    End Sub

    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        ShowTargetPath()
        ConverterManager.Instance.StartConvert()
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        If AppSettings.ConfirmOnStop AndAlso FormMsgBox.Show(FindForm(), GetSysString("Stop converting?"), AppInfo.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Return
        ConverterManager.Instance.StopConvertAll()
    End Sub

    ''' <summary>
    ''' Shows the output folder as the settings now hold it.
    ''' </summary>
    Friend Sub ShowTargetPath()
        lbTargetPath.Text = targetPath
    End Sub

    ''' <summary>
    ''' Closing the program stops every conversion, so no ffmpeg outlives it.
    ''' </summary>
    Public Overrides Sub OnFormClosing()
        ConverterManager.Instance.StopConvertAll()
        ConverterManager.WaitConvertEnd()
    End Sub

End Class
