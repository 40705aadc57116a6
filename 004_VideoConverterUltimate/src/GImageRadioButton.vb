''' <summary>
''' Radio button that GImageRadioButtonRound extends with its corner radius and border colours.
''' </summary>
Public Class GImageRadioButton
    Inherits RadioButton

End Class
