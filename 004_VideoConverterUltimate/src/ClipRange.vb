' Models a clip span as a pair of Long positions, Left and Right, with Size derived as their
' difference and Location shifting the whole span without changing its size. Left and Right are
' stored through the inherited SetProperty, while the bounds, selection flag and drawing
' rectangles are plain stored values. Equality, hashing and ordering depend only on Left and
' Right.
Imports System.Drawing
Imports PublicUntility.Helper

Public Class ClipRange
    Inherits BindableBase
    Implements IEquatable(Of ClipRange), IComparable(Of ClipRange)

    Public Event ValueChanged As EventHandler

    Private _left, _right As Long

    Public Property Left As Long
        Get
            Return _left
        End Get
        Set(value As Long)
            SetProperty(_left, value)
        End Set
    End Property

    Public Property Location As Long
        Get
            Return Left
        End Get
        Set(value As Long)
            ' Clamps the new start to between 0 and |MaxRight - Size|. For example, with MaxRight
            ' 100, Size 30 and a request of 90, the start becomes 70, so Right is 100 and Left is
            ' 70. Right is assigned first because Size is Right - Left, so changing Left first
            ' would shift the size.
            value = Math.Min(Math.Max(0, value), Math.Abs(MaxRight - Size))
            Right = value + Size
            Left = value
        End Set
    End Property

    Public Property MaxLeft As Long

    Public Property MaxRight As Long

    Public Property MinLeft As Long

    Public Property MinRight As Long

    Public Property RangeBody As RectangleF

    Public Property Right As Long
        Get
            Return _right
        End Get
        Set(value As Long)
            SetProperty(_right, value)
        End Set
    End Property

    Public Property Selected As Boolean

    Public Property SelectorLeft As RectangleF

    Public Property SelectorRight As RectangleF

    Public Property Size As Long
        Get
            Return Right - Left
        End Get
        Set(value As Long)
            ' Resizing moves only Right and keeps Left fixed.
            Right = Left + value
        End Set
    End Property

    ''' <summary>
    ''' Orders ranges by Left, then by Right, and sorts Nothing before any range.
    ''' </summary>
    Public Function CompareTo(other As ClipRange) As Integer Implements IComparable(Of ClipRange).CompareTo
        If other Is Nothing Then
            Return 1
        End If

        Dim result = Left.CompareTo(other.Left)

        If result <> 0 Then
            Return result
        End If

        Return Right.CompareTo(other.Right)
    End Function

    Public Overloads Function Equals(other As ClipRange) As Boolean Implements IEquatable(Of ClipRange).Equals
        If other Is Nothing Then
            Return False
        End If

        Return Left = other.Left AndAlso Right = other.Right
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        Return Equals(TryCast(obj, ClipRange))
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal Left and Right values give equal hashes.
        Return (CLng(Left.GetHashCode()) * &HF1AA35C9L + Right.GetHashCode()).GetHashCode()
    End Function

    ''' <summary>
    ''' ValueChanged fires only when this is called, and no setter here calls it.
    ''' </summary>
    Public Overridable Sub OnValueChanged()
        RaiseEvent ValueChanged(Me, EventArgs.Empty)
    End Sub

    Public Shared Operator =(left As ClipRange, right As ClipRange) As Boolean
        ' Two Nothing operands compare as equal.
        If left Is Nothing Then
            Return right Is Nothing
        End If
        Return left.Equals(right)
    End Operator

    Public Shared Operator <>(left As ClipRange, right As ClipRange) As Boolean
        Return Not (left = right)
    End Operator

End Class
