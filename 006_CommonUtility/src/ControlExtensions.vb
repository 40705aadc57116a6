' Runs code on the thread that owns a Windows Forms control. It calls the code directly when
' already on that thread and marshals it through Invoke or BeginInvoke otherwise. The SafeInvoke
' overloads all funnel into the one taking Func(Of TResult): the Action forms wrap their delegate
' as a function returning Nothing, and the forms that pass the control adapt it to a parameterless
' call. Every method swallows exceptions, so callers see failure only as a Nothing or default
' result.
Imports System.Runtime.CompilerServices
Imports System.Reflection
Imports log4net

Public Module ControlExtensions

    Private ReadOnly oLog As ILog = LogManager.GetLogger(GetType(ControlExtensions))

    <Extension, MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub SafeBeginInvokeCallback(ctrl As Control, callback As MethodInvoker)
        ' Asynchronous when marshalled: BeginInvoke queues the callback and returns at once, so an
        ' exception it throws later on the UI thread is not caught by this Try; a Nothing ctrl
        ' raises inside the Try and is swallowed.
        Try
            If ctrl.InvokeRequired Then
                ctrl.BeginInvoke(callback)
            Else
                callback.Invoke()
            End If
        Catch
        End Try
    End Sub
    <Extension, MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub SafeInvoke(Of TObject As Control)(ByVal [object] As TObject, ByVal action As Action)
        If Not [object] Is Nothing AndAlso Not action Is Nothing Then
            Try
                SafeInvoke(Of TObject, Object)([object], Function()
                                                              action()
                                                              Return Nothing
                                                          End Function)
            Catch
            End Try
        End If
    End Sub
    <Extension, MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub SafeInvoke(Of TObject As Control)(ByVal [object] As TObject, ByVal action As Action(Of TObject))
        If Not [object] Is Nothing AndAlso Not action Is Nothing Then
            Try
                SafeInvoke(Of TObject)([object], Sub()
                                                     action([object])
                                                 End Sub)
            Catch
            End Try
        End If
    End Sub
    <Extension, MethodImpl(MethodImplOptions.NoInlining)>
    Public Function SafeInvoke(Of TObject As Control, TResult)(ByVal [object] As TObject, ByVal [function] As Func(Of TResult)) As TResult
        If Not [object] Is Nothing AndAlso Not [function] Is Nothing Then
            Dim result As TResult = Nothing
            Try
                ' Invoke blocks until the delegate has run on the owning thread and returns its
                ' result as Object, hence the cast; any failure returns the default of TResult,
                ' e.g. 0 for Integer.
                result = If([object].InvokeRequired, DirectCast([object].Invoke([function]), TResult), [function]())
            Catch
                Return Nothing
            End Try
            Return result
        End If

        Return Nothing
    End Function
    <Extension, MethodImpl(MethodImplOptions.NoInlining)>
    Public Function SafeInvoke(Of TObject As Control, TResult)(ByVal [object] As TObject, ByVal [function] As Func(Of TObject, TResult)) As TResult
        If Not [object] Is Nothing AndAlso Not [function] Is Nothing Then
            Dim result As TResult = Nothing
            Try
                result = SafeInvoke(Of TObject, TResult)([object], Function()
                                                                       Return [function]([object])
                                                                   End Function)
            Catch
                Return Nothing
            End Try
            Return result
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Synchronous counterpart of SafeBeginInvokeCallback: Invoke waits for the callback to finish
    ''' before returning.
    ''' </summary>
    <Extension, MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub SafeInvokeCallback(ctrl As Control, callback As MethodInvoker)
        Try
            If ctrl.InvokeRequired Then
                ctrl.Invoke(callback)
            Else
                callback.Invoke()
            End If
        Catch
        End Try
    End Sub

End Module
