''' <summary>
''' Item type is Object, so items of any type can be added.
''' </summary>
Public Class GImageComboBox
    Inherits Global.Controls.GControl.GComboBox(Of Object)

End Class
