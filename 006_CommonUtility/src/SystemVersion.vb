''' <summary>
''' 操作系统版本
''' </summary>
Public Enum SystemVersion
    ''' <summary>
    ''' As member zero, UnKnown is the default of any unassigned SystemVersion.
    ''' </summary>
    UnKnown
    Win32S
    Win95
    Win98
    WinMe
    NT351
    NT40
    Win2000
    WinCE
    Unix
    Xbox
    MacOSX
    XP
    Vista
    Win7
    Win8
End Enum
