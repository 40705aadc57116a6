''' <summary>
''' Facts about the system the program runs on.
''' </summary>
Public Module SysInfoFx

    Public ReadOnly Property Is64bit As Boolean
        Get
            Return Environment.Is64BitOperatingSystem
        End Get
    End Property

End Module
