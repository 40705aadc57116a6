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

    ''' <summary>
    ''' Megabytes that seconds of media take at kbps kilobits per second.
    ''' </summary>
    Public Function ConvertToMBFromBitRate(ByVal kbps As Double, ByVal seconds As Double) As Double
        Return ConvertToMBFromBytes(kbps * 1000 / 8 * seconds)
    End Function

    ''' <summary>
    ''' The bit rate in kilobits per second that fills megabytes in seconds.
    ''' </summary>
    Public Function ConvertToBitRateFromMB(ByVal megabytes As Double, ByVal seconds As Double) As Double
        Return ConvertToBytesFromMB(megabytes) * 8 / 1000 / seconds
    End Function

End Module
