Imports System.Collections.Specialized

''' <summary>
''' Follows changes of settings collections: WatchProperties gives the one watcher of a collection,
''' which raises Changed for every change until StopListen.
''' </summary>
Public NotInheritable Class PreferenceSelector

    Public Shared ReadOnly Property Current As New PreferenceSelector()

    Private ReadOnly watchers As New Dictionary(Of INotifyCollectionChanged, Watcher)

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The lock makes the lookup and the add one step, so two threads asking for the same source at
    ''' once still share a single Watcher. Repeat calls return that same Watcher, so handlers added
    ''' to Changed by each caller accumulate on it.
    ''' </summary>
    Public Function WatchProperties(ByVal source As INotifyCollectionChanged) As Watcher
        SyncLock watchers
            Dim found As Watcher = Nothing
            If Not watchers.TryGetValue(source, found) Then
                found = New Watcher(source)
                watchers.Add(source, found)
            End If
            Return found
        End SyncLock
    End Function

    Public NotInheritable Class Watcher
        Private ReadOnly source As INotifyCollectionChanged

        Public Event Changed As EventHandler

        Friend Sub New(ByVal source As INotifyCollectionChanged)
            Me.source = source
            AddHandler source.CollectionChanged, AddressOf OnSourceChanged
        End Sub

        Private Sub OnSourceChanged(ByVal sender As Object, ByVal e As NotifyCollectionChangedEventArgs)
            ' The sender is the Watcher, not the collection. The collection's
            ' NotifyCollectionChangedEventArgs is passed on as the EventArgs, so a handler can
            ' cast it back to see what was added or removed.
            RaiseEvent Changed(Me, e)
        End Sub

        Public Sub StopListen()
            RemoveHandler source.CollectionChanged, AddressOf OnSourceChanged
        End Sub
    End Class

End Class
