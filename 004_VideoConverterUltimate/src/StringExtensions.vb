Imports System.Runtime.CompilerServices

Public Module StringExtensions

    ''' <summary>
    ''' True for Nothing and for the empty string, as a cancelled dialog or input box returns.
    ''' </summary>
    <Extension()>
    Public Function IsNothing(value As String) As Boolean
        Return String.IsNullOrEmpty(value)
    End Function

End Module
