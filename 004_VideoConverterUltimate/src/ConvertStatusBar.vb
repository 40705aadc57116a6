Imports AppCore

''' <summary>
''' The status line of the convert page at the bottom of the main window: how many conversion
''' tasks are left.
''' </summary>
Public Class ConvertStatusBar
    Inherits UserControl

    Private ReadOnly lbStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.Transparent}
    Private _taskCount As Integer

    Public Sub New()
        Controls.Add(lbStatus)
        ' The action after converting is chosen from the bar.
        Controls.Add(TaskControl.CreateDropDownLink())
        UpdateLanguage()
    End Sub

    ''' <summary>
    ''' The number of tasks not finished yet.
    ''' </summary>
    Public Property TaskCount As Integer
        Get
            Return _taskCount
        End Get
        Set(value As Integer)
            _taskCount = value
            UpdateLanguage()
        End Set
    End Property

    ''' <summary>
    ''' Counts one task as finished; the count stops at 0.
    ''' </summary>
    Public Sub DecTaskCount()
        If TaskCount > 0 Then TaskCount -= 1
    End Sub

    Public Sub UpdateLanguage()
        lbStatus.Text = AppLang.GetLang("ConvertStatusTaskCount", "Tasks") & ": " & TaskCount
    End Sub

End Class
