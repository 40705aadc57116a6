Imports System.Diagnostics
Imports System.Drawing.Imaging
Imports ProfileManager

''' <summary>
''' Media for the watermark, subtitle and player tests, made with ffmpeg in a folder of their own.
''' </summary>
Friend Class OverlayMedia
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "OverlayTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _savedOutput As String = AppSettings.OutputDirectory_Convert

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppSettings.OutputDirectory_Convert = Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettings.OutputDirectory_Convert = _savedOutput
        Directory.Delete(Folder, True)
    End Sub

    Public Shared Sub Run(args As String)
        Using p = Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y " & args) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>A 320x240 test picture of the given length.</summary>
    Public Function Video(name As String, seconds As Double) As String
        Dim file = Path.Combine(Folder, name)
        Run(String.Format(Globalization.CultureInfo.InvariantCulture, "-f lavfi -i testsrc=size=320x240:rate=25:duration={0} -c:v mpeg4 -q:v 2 ""{1}""", seconds, file))
        Return file
    End Function

    ''' <summary>The frame of file at the given second.</summary>
    Public Function Frame(file As String, seconds As Double) As Bitmap
        Dim png = Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".png")
        Run(String.Format(Globalization.CultureInfo.InvariantCulture, "-ss {0} -i ""{1}"" -frames:v 1 ""{2}""", seconds, file, png))
        Using image = Drawing.Image.FromFile(png)
            Return New Bitmap(image)
        End Using
    End Function

    ''' <summary>The task of file as the convert list has it, converting to MP4 into Folder.</summary>
    Public Shared Function Task(file As String) As TaskItem
        Dim item As New TaskItem(file)
        Using reader As New StringReader(Documents.profile)
            item.OutProfile = CType(New Xml.Serialization.XmlSerializer(GetType(XmlProfiles)).Deserialize(reader), XmlProfiles).Profiles.First(Function(p) p.Name = "MP4")
        End Using
        item.SetTask(New Apowersoft.Media.FFMpeg.ConvertTask(file))
        Return item
    End Function

End Class

''' <summary>
''' The watermark job: a watermark added on FormEdit's watermark tab is drawn into the output, and
''' the rules of Watermark it rests on.
''' </summary>
Public Class WatermarkTests
    Implements IDisposable

    Private ReadOnly _media As New OverlayMedia()

    Public Sub Dispose() Implements IDisposable.Dispose
        _media.Dispose()
    End Sub

    Private Shared Function IsRed(c As Color) As Boolean
        Return c.R > 180 AndAlso c.G < 80 AndAlso c.B < 80
    End Function

    <Fact>
    Public Sub ImageAndTextWatermarksAreDrawnIntoTheOutput()
        Dim source = _media.Video("clip.avi", 2)
        Dim picture = Path.Combine(_media.Folder, "mark.png")
        Using red As New Bitmap(64, 32)
            Graphics.FromImage(red).Clear(Color.Red)
            red.Save(picture, ImageFormat.Png)
        End Using
        Dim task = OverlayMedia.Task(source)
        Using form As New FormEdit(task)
            task.WatermarksSource.Add(New Watermark(Watermark.WatermarkType.Image, picture))
            form.tbWaterMarkT.Value = 0
            Dim text As New Watermark("W", task) With {.TextColor = Color.Red}
            task.WatermarksSource.Add(text)
            text.Rectangle = New RectangleF(200, 150, text.Rectangle.Width, text.Rectangle.Height)
            form.tbWaterMarkT.Value = 0
            form.btnOK.PerformClick()
        End Using
        Assert.Equal(0, task.StartConvert())
        task.CustomWatermarks.ForEach(Sub(mark) mark.RemoveTempFiles())

        Using output = _media.Frame(task.TargetFile, 1), original = _media.Frame(source, 1)
            ' The picture covers the top left 64x32 of the frame, the text lies at (200, 150).
            Assert.True(IsRed(output.GetPixel(20, 10)))
            Assert.False(IsRed(original.GetPixel(20, 10)))
            Assert.False(IsRed(output.GetPixel(100, 10)))
            Dim textPixels = Enumerable.Range(200, 40).SelectMany(Function(x) Enumerable.Range(150, 40).Select(Function(y) output.GetPixel(x, y)))
            Assert.Contains(textPixels, AddressOf IsRed)
        End Using
    End Sub

    <Fact>
    Public Sub CopiesAreTheSameWatermarkAndOthersAreNot()
        Dim mark As New Watermark()
        Dim copy = mark.CloneSelf()
        copy.Transparency = 10
        Assert.True(mark = copy)
        Assert.False(mark <> copy)
        Assert.Equal(mark.GetHashCode(), copy.GetHashCode())
        Assert.True(mark <> New Watermark())
        Assert.False(mark.Equals(Nothing))
    End Sub

    <Fact>
    Public Sub TransparencyFadesThePreviewPicture()
        Dim mark As New Watermark With {.Image = New Bitmap(4, 4)}
        Graphics.FromImage(mark.Image).Clear(Color.Red)
        For Each transparency In {0, 50, 100}
            mark.Transparency = transparency
            Using canvas As New Bitmap(4, 4), g = Graphics.FromImage(canvas)
                g.Clear(Color.Black)
                g.DrawImage(mark.Image, New Rectangle(0, 0, 4, 4), 0, 0, 4, 4, GraphicsUnit.Pixel, mark.ImageAttributes)
                Assert.InRange(canvas.GetPixel(2, 2).R, 255 * (100 - transparency) \ 100 - 3, 255 * (100 - transparency) \ 100 + 3)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub RectangleWithoutAreaIsNotDrawn()
        Dim mark As New Watermark With {.Image = New Bitmap(4, 4), .Rectangle = New RectangleF(5, 5, 10, 0)}
        Assert.False(mark.IsAvailable)
        mark.Rectangle = New RectangleF(5, 5, 10, 10)
        Assert.True(mark.IsAvailable)
    End Sub

End Class
