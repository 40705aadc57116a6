' Provides two busy-wait delays that keep a Windows Forms UI responsive by pumping messages with
' DoEvents until the given number of seconds has passed, so other event handlers can run during
' the wait.
Imports System.Windows.Forms

''' <summary>
''' Delay方法，不阻塞程序进行
''' </summary>
Public Module Tools

#Region "扩展方法"

    Sub Delay(ByVal Timelate As Double)
        Dim End_Time As Date = DateAdd(DateInterval.Second, Timelate, Now)
        Do While (End_Time > Now)
            Application.DoEvents()
        Loop
    End Sub

    Public Sub Delays(ByVal Timelate As Double)
        Dim TimePre As Date = Now
        Do
            If Now.Subtract(TimePre) >= TimeSpan.FromSeconds(Timelate) Then Exit Do
            Application.DoEvents()
        Loop
    End Sub

#End Region

End Module
