' Wraps a raw string so that displayed lists show a localized label for four reserved keys.
' Equality and hashing still use the raw value. ToString looks those keys up in the "Labels"
' section of AppCore.AppLang and returns any other value unchanged.
Namespace ProfileManager
Public Class DisplayString : Implements IEquatable(Of DisplayString)
    Public ReadOnly Value As String
    Public Sub New(value As String)
        Me.Value = value
    End Sub

    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then Return False
        If Me Is obj Then Return True
        If Not obj.GetType() Is Me.GetType() Then Return False
        Return Equals(DirectCast(obj, DisplayString))
    End Function

    Public Overloads Function Equals(other As DisplayString) As Boolean Implements IEquatable(Of DisplayString).Equals
        If other Is Nothing Then Return False
        If Me Is other Then Return True
        ' The comparison is ordinal and case-sensitive, unlike the case-insensitive name
        ' comparisons in the other profile classes.
        Return String.Equals(Value, other.Value)
    End Function

    Public Overrides Function GetHashCode() As Integer
        If Value Is Nothing Then Return 0
        Return Value.GetHashCode()
    End Function

    Public Shared Operator =(left As DisplayString, right As DisplayString) As Boolean
        Return Equals(left, right)
    End Operator

    Public Shared Operator <>(left As DisplayString, right As DisplayString) As Boolean
        Return Not Equals(left, right)
    End Operator

    Public Overrides Function ToString() As String
        ' A Value of Nothing matches no key, falls to Case Else, and is returned as Nothing.
        Select Case Value
            Case "NO_LIMITED"
                Return AppCore.AppLang.GetLang("Labels", "NO_LIMITED")
            Case "NO_DISPLAY"
                Return AppCore.AppLang.GetLang("Labels", "NO_DISPLAY")
            Case "NO_ROTATION"
                Return AppCore.AppLang.GetLang("Labels", "NO_ROTATION")
            Case "INSERT"
                Return AppCore.AppLang.GetLang("Labels", "INSERT")
            Case Else
                Return Value
        End Select
    End Function
End Class
End Namespace
