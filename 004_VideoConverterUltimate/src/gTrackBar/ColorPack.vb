' Groups three colors, for border, face and highlight, behind read/write properties that can be
' set one at a time or all together through the three-argument constructor. Two packs are equal
' when all three colors are equal, and the hash code is built from the same three colors. ToString
' writes each color as invariant-culture R,G,B values and joins the three with semicolons.
Imports System.Globalization

Namespace gTrackBar
	Public Class ColorPack
		Private _border As Color
		Public Property Border As Color
			Get
				Return _border
			End Get
			Set(value As Color)
				_border = value
			End Set
		End Property
		Private _face As Color
		Public Property Face As Color
			Get
				Return _face
			End Get
			Set(value As Color)
				_face = value
			End Set
		End Property
		Private _highlight As Color
		Public Property Highlight As Color
			Get
				Return _highlight
			End Get
			Set(value As Color)
				_highlight = value
			End Set
		End Property


		Public Sub New()
		End Sub

		Public Sub New(Border As Color, Face As Color, Highlight As Color)
			Me.Border = Border
			Me.Face = Face
			Me.Highlight = Highlight
		End Sub

		Protected Overloads Function Equals(other As ColorPack) As Boolean
			Return Equals(Border, other.Border) AndAlso Equals(Face, other.Face) AndAlso Equals(Highlight, other.Highlight)
		End Function

		''' <summary>
		''' Nothing gives False and the same instance gives True; any other object must be a
		''' ColorPack and is then compared color by color.
		''' </summary>
		Public Overrides Function Equals(obj As Object) As Boolean
			If ReferenceEquals(Nothing, obj) Then
				Return False
			End If
			If ReferenceEquals(Me, obj) Then
				Return True
			End If
			Dim tmp = TryCast(obj, ColorPack)
			Return tmp IsNot Nothing AndAlso Equals(tmp)
		End Function

		''' <summary>
		''' Alpha is left out, and invariant culture keeps the digits the same whatever the thread
		''' culture, e.g. R 255, G 128, B 0 gives 255,128,0.
		''' </summary>
		Private Function getColorString(bcolor As Color) As String
			Return bcolor.R.ToString(CultureInfo.InvariantCulture) & "," & bcolor.G.ToString(CultureInfo.InvariantCulture) & "," & bcolor.B.ToString(CultureInfo.InvariantCulture)
		End Function

		Public Overrides Function GetHashCode() As Integer
			' Multiplication binds tighter than Xor, so this is (Border*397) Xor (Face*397) Xor
			' Highlight. It is computed in Long so the products cannot overflow Integer, and
			' Long.GetHashCode folds the result back to Integer.
			Return (CLng(Border.GetHashCode()) * 397 Xor CLng(Face.GetHashCode()) * 397 Xor Highlight.GetHashCode()).GetHashCode()
		End Function

		Public Overrides Function ToString() As String
			Return getColorString(Border) & ";" & getColorString(Face) & ";" & getColorString(Highlight)
		End Function
	End Class
End Namespace
