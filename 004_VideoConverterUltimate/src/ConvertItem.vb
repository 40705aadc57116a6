''' <summary>
''' One row of the convert list (ConvertPage): a source file and the output it is converted to. The
''' row's controls are those of UserControl1; it shows its TaskItem's in/out info and progress, and
''' its buttons open the trim, edit, player and size screens for that TaskItem.
''' </summary>
Public Class ConvertItem
    Inherits UserControl1

    Public Event DeleteItem As EventHandler
    Public Event MoveUpItem As EventHandler
    Public Event MoveDownItem As EventHandler

    Public Property FilePath As String
    Public Property OutputFile As String

    ''' <summary>
    ''' The row whose conversion of the same source this row replaces, or Nothing.
    ''' </summary>
    Public Property OldOperation As ConvertItem

    Public Property isShowMetaBtn As Boolean = True

    Private _taskItem As TaskItem

    Public Sub New()
        SelectOnClick(Me)
        ContextMenuStrip = New ContextMenuStrip()
        ContextMenuStrip.Items.Add(TxtResource.GetResString("MoveUp"), Nothing, Sub() RaiseEvent MoveUpItem(Me, EventArgs.Empty))
        ContextMenuStrip.Items.Add(TxtResource.GetResString("MoveDown"), Nothing, Sub() RaiseEvent MoveDownItem(Me, EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' A click anywhere on the row selects it, as a click on the row itself does.
    ''' </summary>
    Private Sub SelectOnClick(parent As Control)
        For Each c As Control In parent.Controls
            AddHandler c.Click, Sub(sender, e) OnClick(e)
            SelectOnClick(c)
        Next
    End Sub

    ''' <summary>
    ''' The conversion of the row's source. Its changes, which a conversion raises on its own
    ''' thread, are shown on the row's thread.
    ''' </summary>
    Public Property TaskItem As TaskItem
        Get
            Return _taskItem
        End Get
        Set(value As TaskItem)
            _taskItem = value
            AddHandler value.PropertyChanged, AddressOf TaskItem_Changed
            AddHandler value.ThumbChanged, AddressOf TaskItem_ThumbChanged
            ShowInfo()
            ' The thumbnail may be captured before the row listens.
            TaskItem_ThumbChanged(value, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Marks the row as selected (a light blue background) or not. A border would make Mono create
    ''' the row's window again, which loses the click that selects it.
    ''' </summary>
    Public Overloads Sub [Select](selected As Boolean)
        BackColor = If(selected, Color.FromArgb(232, 246, 253), Color.White)
    End Sub

    ''' <summary>
    ''' Removes the row's information panels (SubConvertItem).
    ''' </summary>
    Public Sub ClearSubItems()
        For Each subItem In Controls.OfType(Of SubConvertItem)().ToList()
            Controls.Remove(subItem)
            subItem.Dispose()
        Next
    End Sub

    Private Sub ShowInfo()
        lbInpFileName.Text = Text
        lblInDuration.Text = TaskItem.GetPlayDurationString()
        lblInResolution.Text = TaskItem.VideoResolusion
        lbOutFileName.Text = TaskItem.NewName
        lbOutFormat.Text = TaskItem.OutputSetting.Format
        lbOutResolution.Text = TaskItem.OutputSetting.VideoSetting.NewVideoSize
        lbOutDuration.Text = TimeSpan.FromSeconds(TaskItem.Duration).ToString("hh\:mm\:ss")
        lbOutFileSize.Text = (TaskItem.OutFileSize / (1024 * 1024)).ToString("0.00") & " MB"
        lblProgress.Text = String.Format("{0} {1:0}%", TaskItem.ConvertState, TaskItem.Progress)
        lblElapsedTime.Text = TaskItem.ElapsedTime.ToString("hh\:mm\:ss")
        lblRemainingTime.Text = TaskItem.RemainingTime.ToString("hh\:mm\:ss")
    End Sub

    Private Sub TaskItem_Changed(sender As Object, e As EventArgs)
        If InvokeRequired Then BeginInvoke(New EventHandler(AddressOf TaskItem_Changed), sender, e) : Return
        ShowInfo()
    End Sub

    Private Sub TaskItem_ThumbChanged(sender As Object, e As EventArgs)
        If InvokeRequired Then BeginInvoke(New EventHandler(AddressOf TaskItem_ThumbChanged), sender, e) : Return
        imgThumb.Image = TaskItem.Thumb
    End Sub


    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        ' A row that gets the focus becomes the page's selection, as a click makes it.
        TryCast(Parent, ConvertPage)?.ShowSelectedItem(Me)
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If AppSettings.ConfirmOnDelete AndAlso FormMsgBox.Show(FindForm(), GetSysString("Remove this file from the list?"), AppInfo.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Return
        ' A row's conversion, running or waiting, stops before the row goes.
        If TaskItem IsNot Nothing Then ConverterManager.StopConverterOne(Me)
        RaiseEvent DeleteItem(Me, EventArgs.Empty)
    End Sub

    Private Sub btnConvert_Click(sender As Object, e As EventArgs) Handles btnConvert.Click
        ConverterManager.StartConvertOne(Me)
    End Sub

    Private Sub btnTrim_Click(sender As Object, e As EventArgs) Handles btnTrim.Click
        Using f As New FormTrim(TaskItem)
            f.ShowDialog()
        End Using
        TaskItem.SetOutParams()
    End Sub

    ''' <summary>
    ''' The editor opens on the tab of the pressed button.
    ''' </summary>
    Private Sub btnCrop_Click(sender As Object, e As EventArgs) Handles btnCrop.Click, btnEffect.Click
        TaskItem.EditTabSelectKey = If(sender Is btnCrop, "Crop", "Effect")
        Using f As New FormEdit(TaskItem)
            f.ShowDialog()
        End Using
        TaskItem.SetOutParams()
    End Sub

    Private Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
        Using f As New FormPlayer With {.PlayTask = TaskItem}
            f.ShowDialog()
        End Using
    End Sub

    Private Sub btnSize_Click(sender As Object, e As EventArgs) Handles btnSize.Click
        Using f As New FormConvertSizeLimit(TaskItem)
            f.ShowDialog()
        End Using
    End Sub

End Class
