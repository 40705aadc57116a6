Imports System.Reactive
Imports System.Reactive.Linq
Imports System.Windows.Forms

Public Class Utils

    Public Shared Function TrimString(src As String, length As Integer) As String
        ' Longer text keeps length characters plus " ...", e.g. ("abcdefgh", 5) gives "abcde ...".
        Return If(src.Length <= length, src, src.Substring(0, length) + " ...")
    End Function

    Public ReadOnly Property PCResolution As String

    Public Shared Function GetOpenFilePaths(Optional filter As String = Nothing, Optional multiSelect As Boolean = True) As IObservable(Of String())
        ' Using disposes the dialog when the subscription completes or is disposed.
        Return Observable.Using( _
            Function() New OpenFileDialog, _
            Function(ofd As OpenFileDialog)
                ofd.Filter = filter
                ofd.Multiselect = multiSelect
                ' Defer opens the dialog only on subscribe; Cancel completes without a value.
                Return Observable.Defer(Function() If(ofd.ShowDialog = DialogResult.OK, Observable.Return(ofd.FileNames), Observable.Empty(Of String())()))
            End Function)
    End Function
End Class
