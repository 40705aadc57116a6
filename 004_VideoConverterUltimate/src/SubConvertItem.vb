''' <summary>
''' A user control that shows a media item's title, size, duration, resolution and format in labels,
''' and draws a one-pixel border in BorderColor. TaskItemInInfo fills the labels from the source
''' file. TaskItemOutInfo fills them from the output settings and an estimated output size. The
''' read-only properties return whatever text the labels currently hold.
''' </summary>
<System.ComponentModel.ToolboxItem(True)> _
Public Class SubConvertItem
    Public Event OnClick As EventHandler
    Public Property BorderColor() As Drawing.Color
    Private Sub LoadSkins()

    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public ReadOnly Property Duration As String
        Get
            Return lbDuration.Text
        End Get
    End Property
    Public ReadOnly Property Filesize As String
        Get
            Return lbSize.Text
        End Get
    End Property

    Public ReadOnly Property Format As String
        Get
            Return lbFormat.Text
        End Get
    End Property
    Public ReadOnly Property Resolustion As String
        Get
            Return lbResolution.Text
        End Get
    End Property
    Public Sub TaskItemInInfo(ByVal Item As TaskItem)
        If Item Is Nothing Then
            Return
        End If

        lbTitile.Text = Item.Name
        lbSize.Text = GetOutPutSizeString(Item.FileSize)
        lbDuration.Text = Item.GetPlayDurationString
        lbResolution.Text = Item.VideoResolusion
        lbFormat.Text = Item.SourceFormat
    End Sub
    ''' <summary>
    ''' Title, size and duration come from TaskItemOutFilesize. Resolution and format keep their
    ''' earlier text when OutputSetting is Nothing.
    ''' </summary>
    Public Sub TaskItemOutInfo(ByVal Item As TaskItem)
        If Item Is Nothing Then
            Return
        End If
        TaskItemOutFilesize(Item)
        lbDuration.Text = Item.GetPlayDurationString
        If Item.OutputSetting IsNot Nothing Then
            lbResolution.Text = Item.OutputSetting.VideoSetting.NewVideoSize
            lbFormat.Text = Item.OutputSetting.Format
        End If
    End Sub
    Public Sub TaskItemOutFilesize(ByVal Item As TaskItem)
        If Item Is Nothing Then
            Return
        End If
        ' BitRate stays 0 without output or audio settings, so the size shows "~0.00 KB".
        Dim BitRate As Integer
        If Item.OutputSetting IsNot Nothing AndAlso Item.OutputSetting.AudioSetting IsNot Nothing Then
            BitRate = Item.OutputSetting.VideoSetting.VideoBitRate + Item.OutputSetting.AudioSetting.AudioBitRate
        End If
        ' The size is bit rate times duration divided by 8*1024*1024. For example, 8192 * 1024 /
        ' 8388608 = 1.0, which shows as "~1.00 MB".
        lbSize.Text = GetOutPutSizeString(BitRate * Item.Duration / (8 * 1024 * 1024))
        lbDuration.Text = Item.GetPlayDurationString

        lbTitile.Text = TxtResource.GetResString("ItemOpOutPutFileNameHead") & ": " & Item.NewName
    End Sub
    ''' <summary>
    ''' The input is treated as megabytes. For example, 0.5 shows as "~512.00 KB" and 2048 as "~2.00
    ''' GB".
    ''' </summary>
    Public Function GetOutPutSizeString(ByVal len As Double) As String
        Dim sizeText As String
        If len < 1 Then
            sizeText = (len * 1024).ToString("0.00") & " KB"
        ElseIf len < 1024 Then
            sizeText = len.ToString("0.00") & " MB"
        Else
            sizeText = (len / 1024).ToString("0.00") & " GB"
        End If
        Return "~" & sizeText
    End Function
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)

        Using borderPen As New Pen(BorderColor)
            ' Width - 1 and Height - 1 keep the right and bottom edges inside the control.
            e.Graphics.DrawRectangle(borderPen, 0, 0, Width - 1, Height - 1)
        End Using
    End Sub
End Class
