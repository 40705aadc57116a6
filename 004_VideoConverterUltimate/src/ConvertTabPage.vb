Imports Apowersoft.Media.FFMpeg

''' <summary>
''' The convert page of the main window: the list of source files (lv_source), the output folder
''' (targetPath) and the status bar that counts the tasks left.
''' </summary>
Public Class ConvertTabPage
    Inherits MainTabPage

    Public Sub New()
        lv_source = New ConvertPage With {.Dock = DockStyle.Fill}
        Controls.Add(lv_source)
        targetPath = Settings.SaveToFolderPath
    End Sub

    Public ReadOnly Property lv_source As ConvertPage

    ''' <summary>
    ''' The folder that converted files go to.
    ''' </summary>
    Public Property targetPath As String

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

End Class
