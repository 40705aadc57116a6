''' <summary>
''' The subtitle job: a subtitle file chosen on FormEdit's subtitle tab is burned into the output
''' at its times, and the rules of its style and character set.
''' </summary>
Public Class SubtitleTests
    Inherits TestMedia

    ''' <summary>Pixels of the lower third that differ clearly between two frames.</summary>
    Private Shared Function Changed(a As Bitmap, b As Bitmap) As Integer
        ' Rows 160 to 239 are the lower third of a 240-row frame. Every second row and column is
        ' sampled, giving 40 × 160 = 6400 points.
        Dim count = 0
        For y = 160 To 239 Step 2
            For x = 0 To 319 Step 2
                Dim p = a.GetPixel(x, y), q = b.GetPixel(x, y)
                ' A point counts when its red, green and blue differences add up to more than 150,
                ' out of a possible 765. For example, white against black gives 765.
                If Math.Abs(CInt(p.R) - q.R) + Math.Abs(CInt(p.G) - q.G) + Math.Abs(CInt(p.B) - q.B) > 150 Then count += 1
            Next
        Next
        Return count
    End Function

    ''' <summary>
    ''' The task of source with the subtitle text, written in the encoding, chosen in FormEdit.
    ''' </summary>
    Private Function Subtitled(source As String, text As String, encoding As Text.Encoding, codePage As Integer) As TaskItem
        ' A fresh name on every call keeps two subtitle files in one test from overwriting each
        ' other.
        Dim srt = Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".srt")
        ' The file holds one cue, shown from 0.5 s to 1.5 s, with LF line ends, written in the
        ' given encoding.
        File.WriteAllText(srt, "1" & vbLf & "00:00:00,500 --> 00:00:01,500" & vbLf & text & vbLf, encoding)
        Dim task = NewTask(source, LoadProfile("MP4"))
        Using form As New FormEdit(task)
            form.txtSubtitle.Text = srt
            ' The code page goes onto the task's subtitle after the path has been set and before
            ' OK. Per the test below, 0 reads the text as UTF-8.
            task.Subtitle.CodePage = codePage
            form.btnOK.PerformClick()
        End Using
        Return task
    End Function

    <Fact>
    Public Sub SubtitleShowsAtItsTimesOnly()
        Dim source = Clip("clip.avi", 3, sound:=False, options:="-q:v 2")
        Dim task = Subtitled(source, "HELLO WORLD", Text.Encoding.UTF8, 0)
        ' StartConvert returns 0 when the conversion succeeds.
        Assert.Equal(0, task.StartConvert())
        Dim output = task.TargetFile
        ' Second 1 lies within the cue and second 2.2 falls after it. Each output frame is
        ' compared with the same moment of the source.
        Using inside = Frame(output, 1), insideSource = Frame(source, 1), outside = Frame(output, 2.2), outsideSource = Frame(source, 2.2)
            Assert.InRange(Changed(inside, insideSource), 30, Integer.MaxValue)
            ' Outside the cue, up to 5 points may differ from encoding noise alone.
            Assert.InRange(Changed(outside, outsideSource), 0, 5)
        End Using
    End Sub

    <Fact>
    Public Sub TextInAnotherCharsetNeedsItsCodePage()
        Dim source = Clip("clip.avi", 2, sound:=False, options:="-q:v 2")
        Dim cyrillic = Text.Encoding.GetEncoding(1251)
        ' Read as UTF-8 the text is invalid and the conversion fails; with code page 1251 it is drawn.
        Assert.NotEqual(0, Subtitled(source, "ПРИВЕТ МИР", cyrillic, 0).StartConvert())
        ' The same Cyrillic text in the same encoding converts once the code page is given.
        Dim task = Subtitled(source, "ПРИВЕТ МИР", cyrillic, 1251)
        Assert.Equal(0, task.StartConvert())
        Using right = Frame(task.TargetFile, 1), original = Frame(source, 1)
            Assert.InRange(Changed(right, original), 30, Integer.MaxValue)
        End Using
    End Sub

    <Fact>
    Public Sub ResetLeavesNoSubtitle()
        Dim task = Subtitled(Clip("clip.avi", 1, sound:=False), "HELLO", Text.Encoding.UTF8, 0)
        Using form As New FormEdit(task)
            ' The reset takes the subtitle off the task at once, before OK is clicked.
            Click(form.btnSubtitleReset)
            Assert.Null(task.Subtitle)
            Assert.Empty(form.txtSubtitle.Text)
            Click(form.btnOK)
        End Using
        Assert.Null(task.Subtitle)
    End Sub

    <Fact>
    Public Sub StyleColorsGiveTheirFFMpegParams()
        Dim yellow As New SubtitleStyleColors(Color.Yellow, Color.Yellow, Color.Yellow)
        ' The parameters are subtitle style fields in &HAABBGGRR order with alpha inverted. Opaque
        ' yellow (R255, G255, B0) therefore becomes &H0000FFFF.
        Assert.Equal("BorderStyle=3,OutlineColour=&H0000FFFF", yellow.ParamsBorderStyle)
        Assert.Equal("Outline=1", yellow.ParamsOutLine)
        Assert.Equal("Shadow=1,BackColour=&H0000FFFF", yellow.ParamsShadow)
        Dim outlined As New SubtitleStyleColors(Color.Empty, Color.FromArgb(128, 0, 0, 255), Color.Empty)
        Assert.Equal("BorderStyle=1", outlined.ParamsBorderStyle)
        ' FromArgb(128, 0, 0, 255) is half-transparent blue. Its alpha becomes 255 − 128 = 127
        ' (&H7F) and its blue moves first, giving &H7FFF0000.
        Assert.Equal("Outline=1,OutlineColour=&H7FFF0000", outlined.ParamsOutLine)
        ' With an empty shadow colour, the shadow is turned off.
        Assert.Equal("Shadow=0", outlined.ParamsShadow)
    End Sub

    <Fact>
    Public Sub StylesAreEqualByTheirColours()
        ' The named Color.Yellow and the unnamed FromArgb(255, 255, 0) count as equal here, so the
        ' = operator goes by the colour values.
        Assert.True(New SubtitleStyleColors(Color.Yellow, Color.Red, Color.Blue) = New SubtitleStyleColors(Color.FromArgb(255, 255, 0), Color.Red, Color.Blue))
        Assert.True(New SubtitleStyleColors(Color.Yellow, Color.Red, Color.Blue) <> New SubtitleStyleColors(Color.Yellow, Color.Red, Color.Red))
        ' A style built with no colours is empty, and one colour is enough to make it not empty.
        Assert.True(New SubtitleStyleColors().IsEmpty)
        Assert.False(New SubtitleStyleColors(Color.Yellow, Color.Empty, Color.Empty).IsEmpty)
    End Sub

End Class
