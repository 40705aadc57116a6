''' <summary>
''' 时间转换帮助类
''' </summary>
Public Module TimeHelper
    ''' <summary>
    ''' 将毫秒转换为小时:分钟:秒数
    ''' </summary>
    ''' <param name="millisecond">毫秒</param>
    ''' <param name="hour">小时</param>
    ''' <param name="minute">分钟</param>
    ''' <param name="second">秒数</param>
    Public Sub MillisecondToHourMinSec(ByVal millisecond As Long, ByRef hour As Long, ByRef minute As Long, ByRef second As Long)
        ' Division by 1000 is floating-point, and assigning it to a Long rounds to the nearest
        ' whole second with banker's rounding rather than truncating, so 1500 ms and 2500 ms both
        ' give 2 s.
        Dim totoalSeconds As Long = millisecond / 1000
        ' Example: 3725400 ms becomes 3725 s, giving hour 1, minute (3725 Mod 3600) \ 60 = 2 and
        ' second 3725 - 3600 - 120 = 5.
        hour = totoalSeconds \ 3600
        minute = (totoalSeconds Mod 3600) \ 60
        second = totoalSeconds - hour * 3600 - minute * 60

    End Sub

    ''' <summary>
    ''' 将秒数转换为格式化的时间格式
    ''' </summary>
    ''' <param name="totoalSeconds">秒数</param>
    ''' <returns>若有天数: 天:小时:分钟:秒 | 小时:分钟:秒</returns>
    ''' <remarks>没有周和月</remarks>
    Public Function SecondToFormattedTime(totoalSeconds As Long) As String
        ' Negative input yields an empty string and zero yields "0:0:0"; no field is zero-padded.
        If totoalSeconds < 0 Then
            Return ""
        End If
        ' Example: 90061 s gives 1 day and leaves 3661 s, which splits into 1 hour, 1 minute and 1
        ' second, so the result is "1:1:1:1".
        Dim days As Long = totoalSeconds \ 86400
        totoalSeconds = totoalSeconds - 86400 * days
        Dim hours As Long = totoalSeconds \ 3600
        Dim minutes As Long = (totoalSeconds Mod 3600) \ 60
        Dim seconds As Long = totoalSeconds - hours * 3600 - minutes * 60
        If days <= 0 Then
            Return String.Format("{0}:{1}:{2}", hours, minutes, seconds)
        Else
            Return String.Format("{0}:{1}:{2}:{3}", days, hours, minutes, seconds)
        End If
    End Function

    ''' <summary>
    ''' 将秒数转换为小时:分钟:秒格式
    ''' </summary>
    ''' <param name="totoalSeconds">秒数</param>
    ''' <returns>小时:分钟:秒 | 分钟:秒</returns>
    Public Function SecondToFormattedTimeNoDay(totoalSeconds As Long) As String
        If totoalSeconds < 0 Then
            Return ""
        End If
        Dim hours As Long = totoalSeconds \ 3600
        Dim minutes As Long = (totoalSeconds Mod 3600) \ 60
        Dim seconds As Long = totoalSeconds - hours * 3600 - minutes * 60
        ' Hours are never folded into days, so 90000 s gives "25:0:0"; below one hour only minutes
        ' and seconds appear, e.g. 125 s gives "2:5".
        If hours <= 0 Then
            Return String.Format("{0}:{1}", minutes, seconds)
        Else
            Return String.Format("{0}:{1}:{2}", hours, minutes, seconds)
        End If
    End Function

    ''' <summary>
    ''' 将秒数转换为格式化的时间格式
    ''' </summary>
    ''' <param name="totoalSeconds">秒数</param>
    ''' <returns>若有天数: 天:小时:分钟:秒 | 小时:分钟:秒 | 分钟:秒</returns>
    ''' <remarks>没有周和月</remarks>
    Public Function SecondToShortFormattedTime(totoalSeconds As Long) As String
        If totoalSeconds < 0 Then
            Return ""
        End If
        Dim days As Long = totoalSeconds \ 86400
        totoalSeconds = totoalSeconds - 86400 * days
        Dim hours As Long = totoalSeconds \ 3600
        Dim minutes As Long = (totoalSeconds Mod 3600) \ 60
        Dim seconds As Long = totoalSeconds - hours * 3600 - minutes * 60
        ' Picks the shortest form: 59 s gives "0:59", 3600 s gives "1:0:0", and any full day adds
        ' a leading day field.
        If days <= 0 Then
            If hours <= 0 Then
                Return String.Format("{0}:{1}", minutes, seconds)
            Else
                Return String.Format("{0}:{1}:{2}", hours, minutes, seconds)
            End If
        Else
            Return String.Format("{0}:{1}:{2}:{3}", days, hours, minutes, seconds)
        End If
    End Function
End Module
