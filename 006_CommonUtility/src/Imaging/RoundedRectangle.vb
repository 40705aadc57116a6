Option Strict On
Option Explicit On

Imports System.Drawing

Namespace Imaging
''' <summary>
''' Holds only shared factory methods that build closed GraphicsPath outlines. Every Create overload
''' funnels into the six-argument version, filling in all corners and a radius of 5 when they are
''' omitted.
''' </summary>
Public MustInherit Class RoundedRectangle

    ''' <summary>
    ''' Flag values combine with Or, so TopLeft Or BottomRight rounds just those two corners.
    ''' </summary>
    Public Enum RectangleCorners
        None = 0
        TopLeft = 1
        TopRight = 2
        BottomLeft = 4
        BottomRight = 8
        All = TopLeft Or TopRight Or BottomLeft Or BottomRight
    End Enum

    Public Shared Function Create(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal radius As Integer, ByVal corners As RectangleCorners) As System.Drawing.Drawing2D.GraphicsPath

        ' Precomputed edge coordinates: for x=0, y=0, width=100, height=50, radius=10 they give
        ' xw=100, yh=50, xr=10, yr=10, xwr=90, yhr=40, r2=20, xwr2=80, yhr2=30.
        Dim xw As Integer = x + width
        Dim yh As Integer = y + height
        Dim xwr As Integer = xw - radius
        Dim yhr As Integer = yh - radius
        Dim xr As Integer = x + radius
        Dim yr As Integer = y + radius
        Dim r2 As Integer = radius * 2
        Dim xwr2 As Integer = xw - r2
        Dim yhr2 As Integer = yh - r2

        'variable "corners" carries the corners we apply as round
        Dim mPath As New System.Drawing.Drawing2D.GraphicsPath()
        mPath.StartFigure()

        'top-left
        If ((RectangleCorners.TopLeft And corners) <> RectangleCorners.TopLeft) Then
            mPath.AddLine(x, yr, x, y)
            mPath.AddLine(x, y, xr, y)
        Else
            ' Angles run clockwise in GDI+ because y grows downward, so a 90-degree sweep starting
            ' at 180 traces the top-left quarter.
            mPath.AddArc(x, y, r2, r2, 180, 90)
        End If

        mPath.AddLine(xr, y, xwr, y)

        'top-right
        If ((RectangleCorners.TopRight And corners) <> RectangleCorners.TopRight) Then
            mPath.AddLine(xwr, y, xw, y)
            mPath.AddLine(xw, y, xw, yr)
        Else
            ' With the example numbers this arc sits in the box 80..100 by 0..20 and ends at (100,
            ' 10), where the right edge starts.
            mPath.AddArc(xwr2, y, r2, r2, 270, 90)
        End If

        mPath.AddLine(xw, yr, xw, yhr)

        'bottom-right
        If ((RectangleCorners.BottomRight And corners) <> RectangleCorners.BottomRight) Then
            mPath.AddLine(xw, yhr, xw, yh)
            mPath.AddLine(xw, yh, xwr, yh)
        Else
            mPath.AddArc(xwr2, yhr2, r2, r2, 0, 90)
        End If

        mPath.AddLine(xwr, yh, xr, yh)


        'bottom-left
        If ((RectangleCorners.BottomLeft And corners) <> RectangleCorners.BottomLeft) Then
            mPath.AddLine(xr, yh, x, yh)
            mPath.AddLine(x, yh, x, yhr)
        Else
            mPath.AddArc(x, yhr2, r2, r2, 90, 90)
        End If

        ' The left edge climbs back to (x, yr), where the figure began.
        mPath.AddLine(x, yhr, x, yr)
        mPath.CloseFigure()
        Return mPath
    End Function

    Public Shared Function Create(ByVal rect As Rectangle, ByVal radius As Integer, ByVal corners As RectangleCorners) As System.Drawing.Drawing2D.GraphicsPath
        Return RoundedRectangle.Create(rect.X, rect.Y, rect.Width, rect.Height, radius, corners)
    End Function

    Public Shared Function Create(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal radius As Integer) As System.Drawing.Drawing2D.GraphicsPath
        Return RoundedRectangle.Create(x, y, width, height, radius, RectangleCorners.All)
    End Function

    Public Shared Function Create(ByVal rect As Rectangle, ByVal radius As Integer) As System.Drawing.Drawing2D.GraphicsPath
        Return RoundedRectangle.Create(rect.X, rect.Y, rect.Width, rect.Height, radius)
    End Function

    Public Shared Function Create(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As System.Drawing.Drawing2D.GraphicsPath
        ' The radius defaults to 5 units when none is given.
        Return RoundedRectangle.Create(x, y, width, height, 5)
    End Function

    Public Shared Function Create(ByVal rect As Rectangle) As System.Drawing.Drawing2D.GraphicsPath
        Return RoundedRectangle.Create(rect.X, rect.Y, rect.Width, rect.Height)
    End Function

    ''' <summary>
    ''' Always rounds all four corners and does not call StartFigure. Its straight lines stop
    ''' radius*2 from the far side while the arcs start at radius, and GraphicsPath joins each
    ''' segment's end to the next segment's start. For example, with width 100 and radius 10 the top
    ''' line runs from 10 to 80 and the arc starts at 90.
    ''' </summary>
    Public Shared Function Create2(x As Integer, y As Integer, width As Integer, height As Integer, radius As Integer) As System.Drawing.Drawing2D.GraphicsPath
        'http://stackoverflow.com/questions/4183365/c-sharp-rounded-rectangle
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()

        gp.AddLine(x + radius, y, x + width - (radius * 2), y)
        gp.AddArc(x + width - (radius * 2), y, radius * 2, radius * 2, 270, 90)
        gp.AddLine(x + width, y + radius, x + width, y + height - (radius * 2))
        gp.AddArc(x + width - (radius * 2), y + height - (radius * 2), radius * 2, radius * 2, 0, 90)
        gp.AddLine(x + width - (radius * 2), y + height, x + radius, y + height)
        gp.AddArc(x, y + height - (radius * 2), radius * 2, radius * 2, 90, 90)
        gp.AddLine(x, y + height - (radius * 2), x, y + radius)
        gp.AddArc(x, y, radius * 2, radius * 2, 180, 90)
        gp.CloseFigure()

        Return gp
    End Function

End Class
End Namespace
