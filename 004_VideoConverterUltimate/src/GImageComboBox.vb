''' <summary>
''' Item type is Object, so items of any type can be added.
''' </summary>
Public Class GImageComboBox
    Inherits Global.Controls.GControl.GComboBox(Of Object)

    ''' <summary>
    ''' Without a skin the box and its list are drawn black on white with a grey border; a
    ''' designer's colours replace these.
    ''' </summary>
    Public Sub New()
        NormalForeColor = Color.Black : HoverForeColor = Color.Black : DownForeColor = Color.Black : DisableForeColor = SystemColors.GrayText
        NormalBackColor = Color.White : HoverBackColor = Color.WhiteSmoke : DownBackColor = Color.Gainsboro : DisableBackColor = SystemColors.Control
        NormalBorderColor = Color.Gray : HoverBorderColor = Color.Gray : DownBorderColor = Color.Gray : DisableBorderColor = Color.Silver
        NormalForeColorDropDown = Color.Black : HoverForeColorDropDown = Color.White : DownForeColorDropDown = Color.White
        NormalBackColorDropDown = Color.White : HoverBackColorDropDown = SystemColors.Highlight : DownBackColorDropDown = SystemColors.Highlight
        NormalBorderColorDropDown = Color.Gray : HoverBorderColorDropDown = Color.Gray : DownBorderColorDropDown = Color.Gray
    End Sub

    Public Property DrawMode As DrawMode

    Public Property DropDownHeight As Integer

    Public Property SelectedText As String

End Class
