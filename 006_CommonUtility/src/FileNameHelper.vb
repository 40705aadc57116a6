' Builds file names from the current time, a shared running counter or a user-set pattern, and
' strips characters that file names cannot contain. GenerateFileName is the public entry point: it
' picks a builder by rule and turns any exception into the name "tmp". The pattern path first
' scans Pattern for %-tokens, then replaces them with parts of the current time. The counter
' behind Next feeds the Number rule, the %c token and the unique time name, so all three draw from
' one rising sequence.
Imports System.IO
Imports log4net
Public Class FileNameHelper
    Private Shared ReadOnly logger As ILog = LogManager.GetLogger(GetType(FileNameHelper))

    ''' <summary>
    ''' Public and writable, so callers can change the set of characters that RemoveErrorChars
    ''' drops.
    ''' </summary>
    Public Shared Property FileNameErrorChars As Char() = Path.GetInvalidFileNameChars()

    Private Shared _pattern As String

    Public Shared Property Pattern As String
        Get
            Return _pattern
        End Get
        Set(value As String)
            ' Null or empty values are ignored, so once a pattern is set this property cannot
            ' clear it; before the first set it is Nothing.
            If Not [String].IsNullOrEmpty(value) Then
                _pattern = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 根据PATTERN来设置值
    ''' </summary>
    Private Shared Function GetFileNameFromPattern() As String
        Dim file As [String] = Pattern, y As Integer
        Dim counter As Integer

        Dim pY As Boolean = False, pM As Boolean = False, pD As Boolean = False, pH As Boolean = False
        Dim pMin As Boolean = False, pS As Boolean = False, pSe As Boolean = False
        Dim i As Integer = 0
        ' For patterns of two or more characters, stopping before the last character keeps Chars(i
        ' + 1) in range, and a trailing "%" is left as it is. The flags only record which tokens
        ' appear, and Replace below then swaps every occurrence of each one.
        Do
            If file.[Chars](i) = "%"c Then
                Select Case file.[Chars](i + 1)
                    Case "Y"c
                        pY = True
                    Case "M"c
                        pM = True
                    Case "D"c
                        pD = True
                    Case "h"c
                        pH = True
                    Case "m"c
                        pMin = True
                    Case "s"c
                        pS = True
                    Case "c"c
                        pSe = True
                    Case Else
                End Select
            End If
            i += 1
        Loop While i < file.Length - 1
        Dim now As DateTime = DateTime.Now
        If pY Then
            ' The year is written unpadded, while month, day, hour, minute and second are padded
            ' to two digits. For example, year 2024, month 3 and counter 7 turn "log_%Y%M_%c" into
            ' "log_202403_7", and every %c gets the same counter value.
            y = now.Year
            file = file.Replace("%Y", y.ToString())
        End If
        If pM Then
            file = file.Replace("%M", [String].Format("{0:00}", now.Month))
        End If
        If pD Then
            file = file.Replace("%D", [String].Format("{0:00}", now.Day))
        End If
        If pH Then
            file = file.Replace("%h", [String].Format("{0:00}", now.Hour))
        End If
        If pMin Then
            file = file.Replace("%m", [String].Format("{0:00}", now.Minute))
        End If
        If pS Then
            file = file.Replace("%s", [String].Format("{0:00}", now.Second))
        End If
        If pSe Then
            counter = [Next]()
            file = file.Replace("%c", counter.ToString())
        End If
        Return file
    End Function

    Private Shared Function GetFileNameFromTime() As String
        Dim now As DateTime = DateTime.Now
        ' Gives a fixed 14-digit yyyyMMddHHmmss name, so two calls in the same second return the
        ' same name.
        Return [String].Format("{0:0000}{1:00}{2:00}{3:00}{4:00}{5:00}", now.Year, now.Month, now.Day, now.Hour, now.Minute, now.Second)
    End Function


    Public Shared Function GenerateFileName(fileNameRule As FileNameRule) As String
        Dim result As String
        Try
            Select Case fileNameRule
                Case FileNameRule.Datetime
                    result = GetFileNameFromTime()
                Case FileNameRule.Number
                    result = [Next]().ToString()
                Case FileNameRule.Pattern
                    result = GetFileName()
                Case Else
                    result = GetDefaultFileName()
            End Select
        Catch ex As Exception
            ' Any exception from the chosen builder, such as an index error from a one-character
            ' "%" pattern, is logged and replaced by "tmp", so the caller gets a name instead of
            ' an exception.
            logger.ErrorFormat("can not create file name by [{0}],error:[{1}]", fileNameRule.ToString(), ex.Message)
            result = "tmp"
        End Try
        Return result
    End Function

    Private Shared Function GetFileName() As String
        ' The Pattern rule with no pattern set falls back to the plain time name.
        If [String].IsNullOrEmpty(Pattern) Then
            Return GetDefaultFileName()
        End If
        Return GetFileNameFromPattern()
    End Function

    ''' <summary>
    ''' get file name from time
    ''' </summary>
    Private Shared Function GetDefaultFileName() As String
        Return GetFileNameFromTime()
    End Function

    Public Shared Function GetFileNameFromTime([time] As DateTimeOffset, unique As Boolean) As String
        ' Adds three-digit milliseconds, giving 17 digits. With unique set, the next counter value
        ' is appended without a separator, so counter 12 makes a 19-digit name.
        Dim name As [String] = [String].Format("{0:0000}{1:00}{2:00}{3:00}{4:00}{5:00}{6:000}", [time].Year, [time].Month, [time].Day, [time].Hour, [time].Minute, [time].Second,
            [time].Millisecond)
        If Not unique Then
            Return name
        End If
        Dim k As Integer = [Next]()
        name &= k.ToString()
        Return name
    End Function

    Private Shared Function [Next]() As Integer
        ' The lock makes the increment and the read one step, so concurrent callers get distinct
        ' values; the first call returns 1.
        SyncLock syncObj
            lastSequenceNumber += 1
            Return lastSequenceNumber
        End SyncLock
    End Function

    Private Shared lastSequenceNumber As Integer = 0

    Private Shared syncObj As New Object()

    Public Shared Function RemoveErrorChars(str As String) As String
        ' Null or empty input returns "", which also keeps the Do loop below from reading cs(0) of
        ' an empty array.
        If [String].IsNullOrEmpty(str) Then
            Return ""
        End If
        Dim tmp As New System.Text.StringBuilder(str.Length)
        Dim cs As Char() = str.ToCharArray()
        Dim i As Integer = 0
        Do
            Dim c As Char = cs(i)
            If Not FileNameErrorChars.Contains(c) Then
                tmp.Append(c)
            End If
            i += 1
        Loop While i < cs.Length
        Return tmp.ToString()
    End Function
End Class
