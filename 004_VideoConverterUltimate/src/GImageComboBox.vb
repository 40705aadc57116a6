''' <summary>
''' Item type is Object, so items of any type can be added.
''' </summary>
Public Class GImageComboBox
    Inherits Global.Controls.GControl.GComboBox(Of Object)

    Public Property DrawMode As DrawMode

    Public Property DropDownHeight As Integer

    Public Property SelectedText As String

End Class
