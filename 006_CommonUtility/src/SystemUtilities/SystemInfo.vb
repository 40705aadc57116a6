Imports CommonUtility
Imports System.Runtime.CompilerServices

Namespace Global.SystemUtilities

Friend Module SystemInfo

    ''' <summary>
    ''' Lower bounds are exclusive and upper bounds inclusive, so exactly 1024 prints as bytes and
    ''' 1025 as Kb. Each unit divides by 1024, so 1536 gives 1.50 Kb. The N format adds group
    ''' separators and two decimals by the current culture.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Public Function FormatByteSize(bytes As Double) As String
        Dim text As String = Nothing

        ' Only NaN fails this comparison, because every other Double is at least Double.MinValue,
        ' so NaN input returns this fixed text.
        If Not (bytes >= Double.MinValue) Then
            text = "Greater than a Tera byte"
        ElseIf bytes <= 1024 Then
            ' Zero and negative values also land here, because they are below every bound.
            text = [String].Format("{0:N} bytes", bytes)
        ElseIf bytes <= 1024 * 1024 Then
            text = [String].Format("{0:N} Kb", bytes / 1024)
        ElseIf bytes <= 1024 * 1024 * 1024 Then
            text = [String].Format("{0:N} Mb", bytes / 1024 / 1024)
        ElseIf bytes <= 1024.0 * 1024 * 1024 * 1024 Then
            ' The bound above starts with 1024.0 so the product 2^40 is computed as Double and
            ' does not overflow Integer.
            text = [String].Format("{0:N} Gb", bytes / 1024 / 1024 / 1024)
        Else
            ' Any value above 2^40, including positive infinity, is shown in Tb.
            text = [String].Format("{0:N} Tb", bytes / 1024 / 1024 / 1024 / 1024)
        End If

        Return text
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)> _
    Public Function GetWindowsVersion() As SystemVersion
        Dim major As Integer = 0, minor As Integer = 0
        ' UnKnown is the default that any unmatched case keeps.
        Dim ver As SystemVersion = SystemVersion.UnKnown
        Dim Env As OperatingSystem = Environment.OSVersion
        Select Case Env.Platform
            Case PlatformID.Win32S
                ver = SystemVersion.Win32S
            Case PlatformID.Win32Windows
                minor = Env.Version.Minor
                ' Minor numbers of a Win32Windows version other than 0, 10 and 90 leave the result
                ' as UnKnown.
                If minor = 0 Then
                    ver = SystemVersion.Win95
                Else
                    If minor = 10 Then
                        ver = SystemVersion.Win98
                    Else
                        If minor = 90 Then
                            ver = SystemVersion.WinMe
                        End If
                    End If
                End If
            Case PlatformID.Win32NT
                major = Env.Version.Major
                ' Major versions other than 3 to 6 leave the result as UnKnown.
                Select Case major
                    Case 3
                        ver = SystemVersion.NT351
                    Case 4
                        ver = SystemVersion.NT40
                    Case 5
                        minor = Env.Version.Minor
                        If minor = 0 Then
                            ver = SystemVersion.Win2000
                        Else
                            ' Any 5.x version with a nonzero minor number maps to XP.
                            ver = SystemVersion.XP
                        End If
                    Case 6
                        minor = Env.Version.Minor
                        Select Case minor
                            Case 0
                                ver = SystemVersion.Vista
                            Case 1
                                ver = SystemVersion.Win7
                            Case Else
                                ' Every 6.x version with a minor number of 2 or higher maps to
                                ' Win8.
                                ver = SystemVersion.Win8
                        End Select
                End Select
            Case PlatformID.WinCE
                ver = SystemVersion.WinCE
            Case PlatformID.Unix
                ver = SystemVersion.Unix
            ' Any other PlatformID value maps to UnKnown.
            Case Else
                ver = SystemVersion.UnKnown
        End Select
        Return ver

    End Function

End Module

End Namespace
