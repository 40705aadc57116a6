' Adds a corner radius and four border colors to the inherited image radio button; nothing in this
' class reads them.
Imports System.Drawing.Drawing2D
Imports CustTypes

Public Class GImageRadioButtonRound
    Inherits GImageRadioButton

    ''' <summary>
    ''' The four border colors start as Color.Empty until they are assigned.
    ''' </summary>
    Sub New()
    End Sub

    Public Property CornerRadius As ArcRadiusF

    Public Property DisableBorderColor As Color

    Public Property DownBorderColor As Color

    Public Property HoverBorderColor As Color

    Public Property NormalBorderColor As Color
End Class
