' A designer converter that shows a ColorPack's Border, Face and Highlight as expandable child
' properties through ExpandableObjectConverter. It claims support for every source type, but its
' ConvertFrom, ConvertTo and CreateInstance overrides all return Nothing.
Imports System.ComponentModel

Namespace gTrackBar
	Public Class ColorPackConverter
		Inherits ExpandableObjectConverter

		Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
			Return True
		End Function

		Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
			Return Nothing
		End Function

		Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
			Return Nothing
		End Function

		Public Overrides Function CreateInstance(context As ITypeDescriptorContext, propertyValues As IDictionary) As Object
			Return Nothing
		End Function

		''' <summary>
		''' True for every context, so a property grid calls CreateInstance to rebuild the pack
		''' after a child color is edited.
		''' </summary>
		Public Overrides Function GetCreateInstanceSupported(context As ITypeDescriptorContext) As Boolean
			Return True
		End Function
	End Class
End Namespace
