Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports CommonUtility.Cryptos
Imports CommonUtility.MessagePro

Public Class LibraryTests

    <Fact>
    Public Sub CryptoString_RoundTripsAndPassesBadInputThrough()
        ' Enctrypt is the method's own spelling.
        Dim secret = CryptoString.Enctrypt("video.mp4 -> out.avi")
        Assert.NotEqual("video.mp4 -> out.avi", secret)
        Assert.Equal("video.mp4 -> out.avi", CryptoString.Decrypt(secret))
        ' Nothing decrypts to "", and text that is not Base64 comes back unchanged.
        Assert.Equal("", CryptoString.Decrypt(Nothing))
        Assert.Equal("not base64!", CryptoString.Decrypt("not base64!"))
    End Sub

    <Fact>
    Public Sub Logger_WritesEncryptedTaggedLinesToItsLogFile()
        Dim log = Logger.Instance
        ' Instance returns the same logger object each time.
        Assert.Same(log, Logger.Instance)
        Logger.Warn("disk almost full")

        Dim last = File.ReadAllLines(log.LogFile).Last()
        Dim marker = " WARN " & ConstantsEnbde.__Encrypt
        Assert.Contains(marker, last)
        ' The part after " WARN [ENC]" is Base64; decrypted, it begins with the calling class and
        ' method, followed by "(): " and the message.
        Dim text = CryptoString.Decrypt(last.Substring(last.IndexOf(marker) + marker.Length))
        Assert.Equal("LibraryTests.Logger_WritesEncryptedTaggedLinesToItsLogFile(): disk almost full", text)
    End Sub

    <Fact>
    Public Sub Log_StartsAFreshFileOnceItPassesFourMegabytes()
        Dim file = Path.GetTempFileName()
        Try
            ' VB array bounds are inclusive, so the file holds 4 MiB plus one byte, just past the
            ' limit.
            IO.File.WriteAllBytes(file, New Byte(4 * 1024 * 1024) {})
            Dim log As New Log(file, "1.0")
            ' Opening Log on the oversized file starts a fresh one holding only a short INFO
            ' entry.
            Assert.InRange(New FileInfo(file).Length, 1, 4096)
            Assert.Contains(" INFO ", IO.File.ReadAllText(file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub License_AnswersNotLicensed()
        Assert.False(License.IsLicensed())
    End Sub

    <Fact>
    Public Sub FileNameHelper_NamesByPatternCounterOrTimeAndStripsInvalidChars()
        FileNameHelper.Pattern = "clip_%c_%c"
        ' The empty pattern does not replace "clip_%c_%c", as the next assertion shows.
        FileNameHelper.Pattern = ""
        Dim first = FileNameHelper.GenerateFileName(FileNameRule.Pattern)
        Dim n = first.Split("_"c)(1)
        ' Both %c in one name take the same counter value n.
        Assert.Equal("clip_" & n & "_" & n, first)
        ' The Number rule continues the same counter, giving n+1.
        Assert.Equal((CInt(n) + 1).ToString(), FileNameHelper.GenerateFileName(FileNameRule.Number))
        Assert.Matches("^\d{14}$", FileNameHelper.GenerateFileName(FileNameRule.Datetime))
        ' Year, month, day, hour, minute, second and three-digit milliseconds are joined into 17
        ' digits.
        Assert.Equal("20240305070809012", FileNameHelper.GetFileNameFromTime(New DateTimeOffset(2024, 3, 5, 7, 8, 9, 12, TimeSpan.Zero), False))
        Assert.Equal("ab", FileNameHelper.RemoveErrorChars("a/b"))
        Assert.Equal("", FileNameHelper.RemoveErrorChars(Nothing))
    End Sub

    <Fact>
    Public Sub SizeAndTimeHelpers_FormatAcrossUnitBoundaries()
        ' The invariant culture makes "1.5" use a dot as its decimal separator.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Assert.Equal("1023 B", SizeHelper.SizeToFormatted(1023))
        ' 1536 / 1024 = 1.5, and whole results such as 2 MB drop the fraction.
        Assert.Equal("1.5 KB", SizeHelper.SizeToFormatted(1536))
        Assert.Equal("2 MB", SizeHelper.SizeToFormatted(2L * 1024 * 1024))
        Assert.Equal("3 GB", SizeHelper.SizeToFormatted(3L * 1024 * 1024 * 1024))

        ' 3725 s = 1 h 2 min 5 s, with unpadded fields joined by colons.
        Assert.Equal("1:2:5", TimeHelper.SecondToFormattedTime(3725))
        Assert.Equal("1:1:1:1", TimeHelper.SecondToFormattedTime(90061))
        ' 90061 s is 1 day, 1 h, 1 min and 1 s; without a day field, the hours add up to 25.
        Assert.Equal("25:1:1", TimeHelper.SecondToFormattedTimeNoDay(90061))
        Assert.Equal("1:5", TimeHelper.SecondToShortFormattedTime(65))
        ' A negative time gives an empty string.
        Assert.Equal("", TimeHelper.SecondToShortFormattedTime(-1))
        Dim h, m, s As Long
        ' 3725400 ms is 3725.4 s, and the 400 ms remainder is dropped.
        TimeHelper.MillisecondToHourMinSec(3725400, h, m, s)
        Assert.Equal({1L, 2L, 5L}, {h, m, s})
    End Sub
End Class
