Option Strict On
Option Explicit On

Imports System.Threading

Public Module SingleInstance
    Private mutex As Mutex

    ''' <summary>
    ''' Takes the mutex named after the product; False when another instance already holds it.
    ''' </summary>
    Public Function CreateMutex() As Boolean
        Dim createdNew As Boolean
        mutex = New Mutex(True, AppInfo.ProductName, createdNew)
        Return createdNew
    End Function

    Public Sub ReleaseMutex()
        If mutex Is Nothing Then Return
        mutex.ReleaseMutex()
        mutex = Nothing
    End Sub

End Module
