Imports System.IO

''' <summary>
''' The Convert page of the settings dialog: output folders, confirmations, processors and what
''' happens when a conversion completes, read from and written to AppSettings.
''' </summary>
Public Class ConvertSettingsTabPage
    Inherits SettingsTabPage

    Friend ReadOnly txtConvertFolder As New TextBox With {.Width = 300}
    Friend ReadOnly txtSnapShotFolder As New TextBox With {.Width = 300}
    Friend ReadOnly chkOriginalFolder As New CheckBox With {.AutoSize = True, .Text = GetSysString("Save to the source file's folder")}
    Friend ReadOnly chkConfirmOnClose As New CheckBox With {.AutoSize = True, .Text = GetSysString("Ask before closing")}
    Friend ReadOnly chkCloseToTray As New CheckBox With {.AutoSize = True, .Text = GetSysString("Close to the tray")}
    Friend ReadOnly chkConfirmOnStop As New CheckBox With {.AutoSize = True, .Text = GetSysString("Ask before stopping a conversion")}
    Friend ReadOnly chkConfirmOnDelete As New CheckBox With {.AutoSize = True, .Text = GetSysString("Ask before removing a file")}
    Friend ReadOnly chkUseProcessors As New CheckBox With {.AutoSize = True, .Text = GetSysString("Processors to use")}
    ''' <summary>
    ''' The maximum is this machine's processor count. LoadConfigs clamps a stored number into
    ''' 1..ProcessorCount before setting Value.
    ''' </summary>
    Friend ReadOnly numProcessors As New NumericUpDown With {.Minimum = 1, .Maximum = Environment.ProcessorCount, .Width = 60}
    Friend ReadOnly chkPromptOnComplete As New CheckBox With {.AutoSize = True, .Text = GetSysString("Tell me when converting completes")}
    Friend ReadOnly chkOpenOnComplete As New CheckBox With {.AutoSize = True, .Text = GetSysString("Open the output folder when converting completes")}

    Public Sub New()
        ' A single top-down column without wrapping. Controls appear in the order AddRange gives
        ' them, one below the next.
        Dim page As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .Padding = New Padding(16)}
        page.Controls.AddRange({New Label With {.AutoSize = True, .Text = GetSysString("Output folder")}, FolderRow(txtConvertFolder), chkOriginalFolder,
                                New Label With {.AutoSize = True, .Text = GetSysString("Snapshot folder")}, FolderRow(txtSnapShotFolder),
                                chkConfirmOnClose, chkCloseToTray, chkConfirmOnStop, chkConfirmOnDelete, Row(chkUseProcessors, numProcessors),
                                chkPromptOnComplete, chkOpenOnComplete})
        Controls.Add(page)
    End Sub

    ''' <summary>
    ''' Puts the given controls side by side in an auto-sized panel with no margin, so the row lines
    ''' up with the column's other items.
    ''' </summary>
    Private Shared Function Row(ParamArray ctrls As Control()) As FlowLayoutPanel
        Dim panel As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = Padding.Empty}
        panel.Controls.AddRange(ctrls)
        Return panel
    End Function

    ''' <summary>
    ''' The folder box with a button that picks the folder.
    ''' </summary>
    Private Shared Function FolderRow(ByVal box As TextBox) As FlowLayoutPanel
        Dim browse As New Button With {.Text = "...", .Width = 30}
        ' The lambda captures box, so each browse button fills only its own text box.
        AddHandler browse.Click, Sub()
                                     ' The dialog opens at the folder already typed. The box
                                     ' changes only when the user confirms with OK.
                                     Using dlg As New FolderBrowserDialog With {.SelectedPath = box.Text}
                                         If dlg.ShowDialog() = DialogResult.OK Then box.Text = dlg.SelectedPath
                                     End Using
                                 End Sub
        Return Row(box, browse)
    End Function

    ''' <summary>
    ''' Copies every setting into its control. SaveConfigs writes the same set back in the same
    ''' pairs.
    ''' </summary>
    Protected Overrides Sub LoadConfigs()
        txtConvertFolder.Text = AppSettings.OutputDirectory_Convert
        txtSnapShotFolder.Text = AppSettings.OutputDirectory_SnapShot
        chkOriginalFolder.Checked = AppSettings.SaveToOriginalFolder
        chkConfirmOnClose.Checked = AppSettings.ConfirmOnClose
        chkCloseToTray.Checked = AppSettings.CloseToTray
        chkConfirmOnStop.Checked = AppSettings.ConfirmOnStop
        chkConfirmOnDelete.Checked = AppSettings.ConfirmOnDelete
        chkUseProcessors.Checked = AppSettings.UseProcessorsEnabled
        ' Val reads the leading number of the stored text and gives 0 when there is none. Example:
        ' "" gives 0, raised to 1; "64" on an 8-processor machine is lowered to 8. CDec matches
        ' Value's Decimal type.
        numProcessors.Value = Math.Max(numProcessors.Minimum, Math.Min(numProcessors.Maximum, CDec(Val(AppSettings.UseProcessorsNum))))
        chkPromptOnComplete.Checked = AppSettings.PromptOnComplete
        chkOpenOnComplete.Checked = AppSettings.OpenOnComplete
    End Sub

    ''' <summary>
    ''' An output folder that is not a full path or cannot be created shows the save-path error,
    ''' and nothing is saved.
    ''' </summary>
    Public Overrides Function SaveConfigs() As Boolean
        ' Both folders are checked before any setting is written, so a refused folder leaves every
        ' AppSettings value unchanged.
        For Each folder In {txtConvertFolder.Text, txtSnapShotFolder.Text}
            Try
                ' A relative path such as "out" is thrown into the same Catch as a folder that
                ' cannot be created. An empty box is not rooted either, so it is refused the same
                ' way.
                If Not Path.IsPathRooted(folder) Then Throw New IOException(folder)
                ' Creates any missing folders on the path and does nothing when the folder already
                ' exists.
                Directory.CreateDirectory(folder)
            Catch ex As Exception
                UIGlobalization.Helper.PopupDialogue(Resource.String_Result_SavePath_Error)
                ' False tells the caller that nothing was saved.
                Return False
            End Try
        Next
        AppSettings.OutputDirectory_Convert = txtConvertFolder.Text
        AppSettings.OutputDirectory_SnapShot = txtSnapShotFolder.Text
        AppSettings.SaveToOriginalFolder = chkOriginalFolder.Checked
        AppSettings.ConfirmOnClose = chkConfirmOnClose.Checked
        AppSettings.CloseToTray = chkCloseToTray.Checked
        AppSettings.ConfirmOnStop = chkConfirmOnStop.Checked
        AppSettings.ConfirmOnDelete = chkConfirmOnDelete.Checked
        AppSettings.UseProcessorsEnabled = chkUseProcessors.Checked
        ' Stored as the decimal's text, for example "4", which LoadConfigs reads back through Val.
        AppSettings.UseProcessorsNum = numProcessors.Value.ToString()
        AppSettings.PromptOnComplete = chkPromptOnComplete.Checked
        AppSettings.OpenOnComplete = chkOpenOnComplete.Checked
        Return True
    End Function

End Class
