' A UserControl base that keeps a rounded-rectangle outline of its client area and tracks whether
' the mouse is pressed or hovering inside that outline. Setting Radius rebuilds the outline
' through UpdateRegion, and so does a resize when UseTimerUpdateRegion is 0. The mouse overrides
' and UpdateMouseInRegion set the pressed and hover flags, whose setters call overridable hooks so
' derived controls can react. Shared helpers build rounded paths and draw borders for derived
' painting.
Imports System.ComponentModel
Imports PublicUntility.Extension

Public Class RoundControl
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Public Properties"
    <DefaultValue(True)> _
    Public Property HasBorder() As Boolean
        Get
            Return Me.hasBorder_
        End Get
        Set(rhs As Boolean)
            Me.hasBorder_ = rhs
        End Set
    End Property
    Protected Property MouseDownRegion() As Boolean
        Get
            Return Me.mouseDownRegion_
        End Get
        Private Set(rhs As Boolean)
            ' The hook runs only on a real transition, so repeated OnMouseUp calls with the flag
            ' already False fire nothing.
            If Me.mouseDownRegion_ <> rhs Then
                Me.mouseDownRegion_ = rhs
                Me.OnMouseDownRegionChanged()
            End If
        End Set
    End Property
    Protected Property MouseInRegion() As Boolean
        Get
            Return Me.mouseInRegion_
        End Get
        Private Set(rhs As Boolean)
            If Me.mouseInRegion_ <> rhs Then
                Me.mouseInRegion_ = rhs
                Me.OnMouseInRegionChanged()
            End If
        End Set
    End Property
    Protected ReadOnly Property OutLine() As Drawing2D.GraphicsPath
        Get
            ' Takes the same lock UpdateRegion holds while it replaces the path.
            SyncLock outLineMutex
                Return Me.outLine_
            End SyncLock
        End Get
    End Property
    Protected Property Radius() As Single
        Get
            Return Me.radius_
        End Get
        Set(rhs As Single)
            Me.radius_ = rhs
            ' The outline is rebuilt at once, so hit tests use the new corners without waiting for
            ' a resize.
            Me.UpdateRegion()
        End Set
    End Property
    ''' <summary>
    ''' The corner radius; the same value as Radius.
    ''' </summary>
    Public Property RoundRectRadius() As Single
        Get
            Return Me.Radius
        End Get
        Set(rhs As Single)
            Me.Radius = rhs
        End Set
    End Property
    ''' <summary>
    ''' Diameter of the corners, twice the radius.
    ''' </summary>
    Protected ReadOnly Property DoCornerDiameter() As Single
        Get
            ' A radius of 5 gives 10.
            Return Me.radius_ * 2
        End Get
    End Property
    ''' <summary>
    ''' Whether a derived control fills its rounded background.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property ShowRoundBG() As Boolean
    ''' <summary>
    ''' Whether a derived control draws its rounded border.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowBorder() As Boolean = True
#End Region

#Region "Protected Method"
    ''' <summary>
    ''' Outline of rect with the control's corner radius.
    ''' </summary>
    Protected Function GenerateRectPath(rect As Rectangle) As Drawing2D.GraphicsPath
        ' Width and height shrink by 1 so a pen drawn along the path stays inside the control. For
        ' a 100 px wide control, pixels 0 to 99, the right edge lands on column 99.
        Return GetRoundRectangle(New Rectangle(rect.X, rect.Y, rect.Width - 1, rect.Height - 1), Me.radius_)
    End Function
    ''' <summary>
    ''' Rounded outline of rect; a radius of 0 or less gives the plain rectangle.
    ''' </summary>
    Protected Shared Function GetRoundRectangle(rect As Rectangle, radius As Single) As Drawing2D.GraphicsPath
        Return CType(rect, RectangleF).CreateRoundPath(radius)
    End Function
    Protected Function RoundBG(rect As Rectangle, radius As Single) As Drawing2D.GraphicsPath
        Return GetRoundRectangle(rect, radius)
    End Function
    ''' <summary>
    ''' Draws the rounded border of the box at x, y of the given size. The native border stays as
    ''' style says, so with BorderStyle.None only this rounded line shows.
    ''' </summary>
    Protected Sub RoundCorner(pen As Pen, g As Graphics, style As BorderStyle, radius As Single, x As Integer, y As Integer, width As Integer, height As Integer)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using path As Drawing2D.GraphicsPath = GetRoundRectangle(New Rectangle(x, y, width - 1, height - 1), radius)
            g.DrawPath(pen, path)
        End Using
    End Sub
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' A press counts only if it lands inside the rounded outline. Clicks in the cut-away
        ' corners leave the flag False.
        If Not Me.MouseDownRegion AndAlso Me.outLine_ IsNot Nothing AndAlso Me.outLine_.IsVisible(e.X, e.Y) Then
            Me.MouseDownRegion = True
        End If
    End Sub
    Protected Overridable Sub OnMouseDownRegionChanged()
    End Sub
    Protected Overridable Sub OnMouseInRegionChanged()
    End Sub
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        Me.MouseInRegion = False
    End Sub
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' When nested in another RoundControl, the point is moved into parent coordinates:
        ' Location (10,5) plus e (3,4) gives (13,9). Hover is cleared if that point is outside the
        ' parent's client area or another child covers it. This never sets hover True.
        If (Me.Parent IsNot Nothing) AndAlso (TypeOf (Me.Parent) Is RoundControl) Then
            Dim control As RoundControl = TryCast(Me.Parent, RoundControl)
            If Not ((control.ClientRectangle.Contains(Point.Add(Me.Location, New Size(e.Location))) AndAlso (control.GetChildAtPoint(Point.Add(Me.Location, New Size(e.Location))) Is Me))) Then
                Me.MouseInRegion = False
            End If
        End If
    End Sub
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' A release anywhere clears the pressed state, even outside the outline.
        Me.MouseDownRegion = False
    End Sub
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
#If UseTimerUpdateRegion = 0 Then
        Me.UpdateRegion()
#End If
    End Sub
    ''' <summary>
    ''' 获取鼠标是否在控件之内.
    ''' </summary>
    Protected Sub UpdateMouseInRegion()
        ' Cursor.Position is in screen coordinates, so it is converted to client space before the
        ' hit test. Only this method sets MouseInRegion True, so derived controls must call it for
        ' hover to turn on.
        If (Me.outLine_ IsNot Nothing) AndAlso Me.outLine_.IsVisible(Me.PointToClient(Cursor.Position)) Then
            Me.MouseInRegion = True
        Else
            Me.MouseInRegion = False
        End If
    End Sub
    Private Sub UpdateRegion()
        SyncLock outLineMutex
            ' Uses the same 1-pixel shrink as GenerateRectPath, so hit tests match the drawn
            ' border.
            Me.outLine_ = GetRoundRectangle(New Rectangle(Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Me.radius_)
            ' The hover flag is only cleared here, never set, when the new outline no longer
            ' contains the cursor.
            If Me.outLine_ IsNot Nothing AndAlso Not Me.outLine_.IsVisible(Me.PointToClient(Cursor.Position)) Then
                Me.MouseInRegion = False
            End If
        End SyncLock
    End Sub
#End Region

#Region "Private Member"
    Private hasBorder_ As Boolean = True

    Private radius_ As Single

    Private mouseInRegion_ As Boolean
    Private mouseDownRegion_ As Boolean

    ''' <summary>
    ''' Lock object shared by UpdateRegion and the OutLine getter.
    ''' </summary>
    Private outLineMutex As New Object()

    Private outLine_ As Drawing2D.GraphicsPath
#End Region
End Class
