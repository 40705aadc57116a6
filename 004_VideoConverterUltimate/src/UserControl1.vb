''' <summary>
''' Declares a public class with no members, base type or behavior.
''' </summary>
Public Class UserControl1

End Class
