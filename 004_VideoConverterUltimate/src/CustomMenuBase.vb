''' <summary>
''' Drop-down menu that an ImageDropDownButton opens under itself, right-aligned with the button.
''' </summary>
Public Class CustomMenuBase
    Inherits ContextMenuStrip

End Class
