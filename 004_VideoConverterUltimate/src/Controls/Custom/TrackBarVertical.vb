' Exposes an integer value with a min/max range and a step for a vertical track bar, and repaints
' the control when the range or value is assigned. Assigning Value stores it, recomputes the
' cached position, then refreshes. The setters do not clamp the value to the range. Brushes and
' the pen are shared by all instances and built once in the shared constructor.
Imports System.Drawing.Drawing2D
Imports PublicUntility.Extension

Namespace Controls.Custom
<System.ComponentModel.DefaultEvent("ValueChanged")>
<System.ComponentModel.DefaultProperty("Value")>
Partial Public Class TrackBarVertical
    Inherits UserControl
    ''' <summary>
    ''' Shared fields are created once for the type, not once per control.
    ''' </summary>
    Private Shared ReadOnly futureBrush As Brush
    Private Shared ReadOnly nowPen As Pen
    Private Shared ReadOnly passedBrush As Brush
    Private curPos_ As Integer
    ''' <summary>
    ''' Starts at 100 to match the DefaultValue attribute, so the designer sees it as unchanged.
    ''' </summary>
    Private maxValue_ As Integer = 100
    Private minValue_ As Integer
    Private mouseDownPos As Point
    Private mouseIsDown As Boolean
    ''' <summary>
    ''' Starts at 1 to match DefaultValue(1) on Value.
    ''' </summary>
    Private val As Integer = 1
    Public Event ValueChanged As EventHandler
    ''' <summary>
    ''' Read-only to callers, so only code inside the class can change the position.
    ''' </summary>
    Friend ReadOnly Property CurPos() As Integer
        Get
            Return curPos_
        End Get
    End Property
    <System.ComponentModel.DefaultValue(100)>
    Public Property MaxValue() As Integer
        Get
            Return maxValue_
        End Get
        Set(ByVal value As Integer)
            maxValue_ = value
            Refresh()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(0)>
    Public Property MinValue() As Integer
        Get
            Return minValue_
        End Get
        Set(ByVal value As Integer)
            minValue_ = value
            Refresh()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(10)>
    Public Property [Step]() As Integer = 10
    <System.ComponentModel.DefaultValue(1)>
    Public Property Value() As Integer
        Get
            Return val
        End Get
        Set(ByVal value As Integer)
            val = value
            ' Runs before Refresh so the repaint uses the position for the new value.
            UpdatePos()
            Refresh()
        End Set
    End Property
    Shared Sub New()
        passedBrush = New SolidBrush(Color.FromArgb(CInt(CByte((249))), CInt(CByte((116))), CInt(CByte((95)))))
        futureBrush = New SolidBrush(Color.FromArgb(CInt(CByte((42))), CInt(CByte((40))), CInt(CByte((40)))))
        nowPen = New Pen(Color.FromArgb(CInt(CByte((223))), CInt(CByte((223))), CInt(CByte((223)))), (4.0F).ScaleX(DpiEx.ScaleXY.X))
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub MousePosToValue(ByVal pos As Point)
    End Sub
    Private Sub UpdatePos()
    End Sub

End Class
End Namespace
