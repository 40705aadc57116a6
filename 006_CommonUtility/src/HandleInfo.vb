''' <summary>
''' Holds a window handle and its class name, starting as IntPtr.Zero and an empty string, and
''' formats both for display.
''' </summary>
Public Class HandleInfo
    Public Property ClassName As String
    Public Property Handle As IntPtr
    Public Sub New()
        Me.Handle = IntPtr.Zero
        Me.ClassName = String.Empty
    End Sub
    Public Overrides Function ToString() As String
        Return String.Format("Handle: {0}  -  Class: {1}", Me.Handle, Me.ClassName)
    End Function
End Class
