''' <summary>
''' An entry of the language menu; MainToolstripRender draws its image apart from other items.
''' </summary>
Public Class LanguageToolstripMenuItem
    Inherits ToolStripMenuItemEx
End Class
