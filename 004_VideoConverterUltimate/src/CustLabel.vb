#Region "Imports"
#End Region


Public Class CustLabel

    Inherits System.Windows.Forms.Label

#Region "Constructors"

    Public Sub New()

        MyBase.New()

        ' Painting in one buffered WM_PAINT pass and redrawing on resize keeps the label from
        ' flickering.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                    ControlStyles.UserPaint Or _
                    ControlStyles.DoubleBuffer Or _
                    ControlStyles.ResizeRedraw, _
                    True)

        Me.UpdateStyles()

    End Sub

#End Region

End Class
