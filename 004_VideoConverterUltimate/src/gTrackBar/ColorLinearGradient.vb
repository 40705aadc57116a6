' Holds a pair of colours with value semantics: two instances are equal when they have the same
' runtime type and both colours match, and they come with a matching hash code and a readable
' ToString. The constructors take no colour, which leaves both as Color.Empty, one colour used for
' both ends, or two colours.
Namespace gTrackBar
Public Class ColorLinearGradient
        Private _ColorA As System.Drawing.Color
        Private _ColorB As System.Drawing.Color

        Public Property ColorA As System.Drawing.Color
            Get
                Return _ColorA
            End Get
            Set(value As System.Drawing.Color)
                _ColorA = value
            End Set
        End Property

        Public Property ColorB As System.Drawing.Color
            Get
                Return _ColorB
            End Get
            Set(value As System.Drawing.Color)
                _ColorB = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ColorAB As System.Drawing.Color)
            MyBase.New()
            ColorA = ColorAB
            ColorB = ColorAB
        End Sub

        ''' <summary>
        ''' Me is needed here because the parameters hide the properties of the same names.
        ''' </summary>
        Public Sub New(ColorA As System.Drawing.Color, ColorB As System.Drawing.Color)
            MyBase.New()
            Me.ColorA = ColorA
            Me.ColorB = ColorB
        End Sub


    ''' <summary>
    ''' Implementation of the Equals Method
    ''' </summary>
    ''' <param name="other">object of type ColorLinearGradient</param>
    Protected Overloads Function Equals(other As ColorLinearGradient) As Boolean
        Return _ColorA.Equals(other._ColorA) AndAlso _ColorB.Equals(other._ColorB)
    End Function

    Public Overloads Overrides Function Equals(obj As Object) As Boolean
        If ReferenceEquals(Nothing, obj) Then
            Return False
        End If
        If ReferenceEquals(Me, obj) Then
            Return True
        End If
        ' This requires an exact type match, so a derived instance never equals a base one.
        If obj.GetType() IsNot Me.GetType() Then
            Return False
        End If
        Return Equals(CType(obj, ColorLinearGradient))
    End Function

    Private Function getColorString(scolor As Color) As String

        Return scolor.A & " | " & scolor.R & " | " & scolor.G & " | " & scolor.B

    End Function

    ''' <summary>
    ''' Use xor Operator to get the hashcode
    ''' </summary>
    Public Overloads Overrides Function GetHashCode() As Integer
        ' When both colours are the same, as after the one-colour constructor, the hash is 0;
        ' swapping ColorA and ColorB gives the same hash.
        Return _ColorA.GetHashCode() Xor _ColorB.GetHashCode()

    End Function

    Public Overloads Overrides Function ToString() As String
        ' For opaque red to blue this gives "ColorLinearGradient - ColorA : 255 | 255 | 0 | 0,
        ' ColorB: 255 | 0 | 0 | 255".
        Return "ColorLinearGradient - ColorA : " & getColorString(_ColorA) & ", ColorB: " & getColorString(_ColorB)
    End Function

End Class
End Namespace
