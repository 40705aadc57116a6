Option Strict On
Option Explicit On

Imports System.Threading

Public Module SingleInstance
    Private mutex As Mutex

    ''' <summary>
    ''' Always returns True and leaves the mutex field unset.
    ''' </summary>
    Public Function CreateMutex() As Boolean
        Return True
    End Function

    Public Sub ReleaseMutex()
    End Sub

End Module
