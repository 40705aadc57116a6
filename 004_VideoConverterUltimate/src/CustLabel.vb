' A Label that paints itself double-buffered and, when BorderColor is set, draws a one-pixel frame
' around its bounds after the normal text painting.
#Region "Imports"
#End Region


Public Class CustLabel

    Inherits System.Windows.Forms.Label

#Region "Constructors"

    Public Sub New()

        MyBase.New()

        ' Doing all painting in WM_PAINT through user painting with double buffering avoids
        ' flicker, and ResizeRedraw repaints the whole label on each resize.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                    ControlStyles.UserPaint Or _
                    ControlStyles.DoubleBuffer Or _
                    ControlStyles.ResizeRedraw, _
                    True)

        Me.UpdateStyles()

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Colour of a one-pixel frame; Color.Empty draws none.
    ''' </summary>
    Public Property BorderColor As Color

    ''' <summary>
    ''' Text colour given by the skin; setting a colour other than Color.Empty sets ForeColor.
    ''' </summary>
    Public Property CustomColor As Color
        Get
            Return _customColor
        End Get
        Set(ByVal value As Color)
            _customColor = value
            ' Setting Color.Empty leaves the current ForeColor as it is.
            If Not value.IsEmpty Then Me.ForeColor = value
        End Set
    End Property
    Private _customColor As Color

    Public Property JAlignRight As Integer

    Public Property JAlignTop As Integer

    Public Property Singleline As Boolean

    Public Property SkinKeyName As String

#End Region

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Not Me.BorderColor.IsEmpty Then
            Using pen As New Pen(Me.BorderColor)
                ' Width minus one and height minus one keep the right and bottom lines inside the
                ' control, because DrawRectangle covers one pixel more than the size it is given.
                e.Graphics.DrawRectangle(pen, 0, 0, Me.Width - 1, Me.Height - 1)
            End Using
        End If
    End Sub

End Class
