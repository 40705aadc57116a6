' A property-grid type converter for PointF that lets the value expand into sub-properties through
' ExpandableObjectConverter.
Imports System.ComponentModel
Imports System.Globalization

Namespace gTrackBar
Public Class PointFConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Reports every source type as convertible, whatever the context.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Both conversion overrides return Nothing instead of calling the base implementations.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Return Nothing
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        Return Nothing
    End Function
End Class
End Namespace
