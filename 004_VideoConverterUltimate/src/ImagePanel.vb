''' <summary>
''' Declares the ImagePanel type; its body adds no members or behaviour.
''' </summary>
Public Class ImagePanel

End Class
