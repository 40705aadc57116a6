''' <summary>
''' Size conversions.
''' </summary>
Public Module UtilTool

    Private Const BytesPerMB As Double = 1024 * 1024

    Public Function ConvertToMBFromBytes(ByVal bytes As Double) As Double
        Return bytes / BytesPerMB
    End Function

    Public Function ConvertToBytesFromMB(ByVal megabytes As Double) As Double
        Return megabytes * BytesPerMB
    End Function

End Module
