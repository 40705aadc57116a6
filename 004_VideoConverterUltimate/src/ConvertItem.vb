''' <summary>
''' One row of the convert list (ConvertPage): a source file and the output it is converted to. The
''' row's controls are those of UserControl1.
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

    ''' <summary>
    ''' Marks the row as selected (a border) or not.
    ''' </summary>
    Public Overloads Sub [Select](selected As Boolean)
        BorderStyle = If(selected, BorderStyle.FixedSingle, BorderStyle.None)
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

    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        [Select](True)
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        RaiseEvent DeleteItem(Me, EventArgs.Empty)
    End Sub

End Class
