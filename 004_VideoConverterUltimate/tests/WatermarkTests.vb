Imports System.Drawing.Imaging

''' <summary>
''' The watermark job: a watermark added on FormEdit's watermark tab is drawn into the output, and
''' the rules of Watermark it rests on.
''' </summary>
Public Class WatermarkTests
    Inherits TestMedia

    ''' <summary>
    ''' Accepts near-red values rather than exactly 255,0,0, since the pixels are read back from
    ''' decoded frames of encoded video.
    ''' </summary>
    Private Shared Function IsRed(c As Color) As Boolean
        Return c.R > 180 AndAlso c.G < 80 AndAlso c.B < 80
    End Function

    <Fact>
    Public Sub ImageAndTextWatermarksAreDrawnIntoTheOutput()
        ' The source has no sound, and ffmpeg's -q:v 2 asks for high quality, so its colors stay
        ' close to the original.
        Dim source = Clip("clip.avi", 2, sound:=False, options:="-q:v 2")
        Dim picture = Path.Combine(Folder, "mark.png")
        ' A solid red 64x32 PNG serves as the image watermark.
        Using red As New Bitmap(64, 32)
            Graphics.FromImage(red).Clear(Color.Red)
            red.Save(picture, ImageFormat.Png)
        End Using
        Dim task = NewTask(source, LoadProfile("MP4"))
        Using form As New FormEdit(task)
            task.WatermarksSource.Add(New Watermark(Watermark.WatermarkType.Image, picture))
            form.tbWaterMarkT.Value = 0
            Dim text As New Watermark("W", task) With {.TextColor = Color.Red}
            task.WatermarksSource.Add(text)
            ' Moves the text watermark to (200, 150) but keeps its own width and height.
            text.Rectangle = New RectangleF(200, 150, text.Rectangle.Width, text.Rectangle.Height)
            form.tbWaterMarkT.Value = 0
            form.btnOK.PerformClick()
        End Using
        ' StartConvert returns 0 when the conversion succeeds.
        Assert.Equal(0, task.StartConvert())
        task.CustomWatermarks.ForEach(Sub(mark) mark.RemoveTempFiles())

        ' Frame 1 is taken from both the output and the source, so the same picture can be
        ' compared with and without watermarks.
        Using output = Frame(task.TargetFile, 1), original = Frame(source, 1)
            ' The picture covers the top left 64x32 of the frame, the text lies at (200, 150).
            Assert.True(IsRed(output.GetPixel(20, 10)))
            ' The source pixel is not red, so a red output pixel here comes from the watermark.
            Assert.False(IsRed(original.GetPixel(20, 10)))
            ' (100, 10) lies right of the 64-pixel-wide picture, so the image watermark stays
            ' inside its own area.
            Assert.False(IsRed(output.GetPixel(100, 10)))
            ' Covers the 40x40 block from (200, 150) to (239, 189); a glyph fills only part of it,
            ' so one red pixel is enough.
            Dim textPixels = Enumerable.Range(200, 40).SelectMany(Function(x) Enumerable.Range(150, 40).Select(Function(y) output.GetPixel(x, y)))
            Assert.Contains(textPixels, AddressOf IsRed)
        End Using
    End Sub

    ''' <summary>
    ''' The remove button works for a single watermark, also in an editor opened again on it.
    ''' </summary>
    <Fact>
    Public Sub ASingleWatermarkCanBeChosenAgainInAReopenedEditor()
        Dim task = NewTask(Clip("clip.avi", 1, sound:=False), LoadProfile("MP4"))
        Using form As New FormEdit(task)
            form.Show()
            task.WatermarksSource.Add(New Watermark("W", task))
            ' Remove is enabled even when the list holds one watermark.
            Assert.True(form.btnWatermarkRemove.Enabled)
            Click(form.btnOK)
        End Using
        Using form As New FormEdit(task)
            form.Show()
            form.TabControl.SelectedTab = form.tbWaterMark
            ' Setting Position to 0 selects the watermark that the first editor saved.
            task.WatermarksSource.Position = 0
            Assert.True(form.btnWatermarkRemove.Enabled)
            Click(form.btnCancel)
        End Using
        ' After OK in the first editor and Cancel in the second, exactly one watermark remains.
        Assert.Single(task.CustomWatermarks)
    End Sub

    <Fact>
    Public Sub CopiesAreTheSameWatermarkAndOthersAreNot()
        Dim mark As New Watermark()
        ' The clone differs only in Transparency, yet it compares equal and hashes alike, so
        ' Transparency takes no part in equality.
        Dim copy = mark.CloneSelf()
        copy.Transparency = 10
        Assert.True(mark = copy)
        Assert.False(mark <> copy)
        Assert.Equal(mark.GetHashCode(), copy.GetHashCode())
        ' Two separately built default watermarks are not equal.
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
                ' Red drawn over black should come out at 255*(100-t)\100 within 3; for example,
                ' t=50 gives 127, so the range is 124 to 130, and t=100 gives -3 to 3.
                Assert.InRange(canvas.GetPixel(2, 2).R, 255 * (100 - transparency) \ 100 - 3, 255 * (100 - transparency) \ 100 + 3)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub RectangleWithoutAreaIsNotDrawn()
        ' A zero height gives no area, so the watermark is not available until the height is 10.
        Dim mark As New Watermark With {.Image = New Bitmap(4, 4), .Rectangle = New RectangleF(5, 5, 10, 0)}
        Assert.False(mark.IsAvailable)
        mark.Rectangle = New RectangleF(5, 5, 10, 10)
        Assert.True(mark.IsAvailable)
    End Sub

End Class
