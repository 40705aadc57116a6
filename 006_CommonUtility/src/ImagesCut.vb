' Crops a rectangle out of a bitmap and scales whole images with GDI+. ImageCut rejects empty
' sizes and hands the rectangle to CropImage. CropImage trims the width and height at the source's
' right and bottom edges, draws that region into a new bitmap, and returns Nothing on any drawing
' failure. ResizeImage draws the entire image into a new bitmap and, by default, fits it inside
' the target size.
Imports System.Drawing

Public Class ImagesCut
    Public Structure RElement '返回裁剪的结构
        Public left As Integer
        Public Top As Integer
        Public Width As Integer
        Public Height As Integer
    End Structure
    Dim Rimg As RElement
    Public Shared Function ImageCut(ByVal Temp As Bitmap, ByVal EImage As RElement) As System.Drawing.Image
        ' A zero or negative width or height returns Nothing without touching the source bitmap.
        If EImage.Width <= 0 OrElse EImage.Height <= 0 Then Return Nothing
        Dim cropped As Bitmap
        ' CropImage fills cropped through its ByRef parameter.
        CropImage(cropped, Temp, EImage.left, EImage.Top, EImage.Width, EImage.Height)
        Return cropped
    End Function
    Private Shared Sub CropImage(ByRef Nimg As Bitmap, ByVal OImg As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        If OImg Is Nothing Then
            Nimg = Nothing
            Exit Sub
        End If
        Dim Sw = OImg.Width, Sh = OImg.Height
        If x >= Sw OrElse y >= Sh Then
            Nimg = Nothing
        End If
        ' Clamps the region to the source: for a 100-pixel-wide source, x = 80 and w = 50 give w =
        ' 20.
        If x + w > Sw Then w = Sw - x
        If y + h > Sh Then h = Sh - y
        Try
            ' The result keeps the source pixel format, except that an indexed source gives 32bpp ARGB;
            ' any exception while drawing yields Nothing instead of propagating.
            Nimg = New Bitmap(w, h, If((OImg.PixelFormat And System.Drawing.Imaging.PixelFormat.Indexed) <> 0, System.Drawing.Imaging.PixelFormat.Format32bppArgb, OImg.PixelFormat))
            Dim g As Graphics = Graphics.FromImage(Nimg)
            g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality '质量
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            ' The source and destination rectangles are both w by h, so pixels are copied without
            ' scaling.
            g.DrawImage(OImg, New Rectangle(0, 0, w, h), New Rectangle(x, y, w, h), GraphicsUnit.Pixel)
            g.Dispose()
        Catch
            If Nimg IsNot Nothing Then Nimg.Dispose()
            Nimg = Nothing
        End Try
    End Sub
    Public Shared Function ResizeImage(image As Image, size As Size, Optional preserveAspectRatio As Boolean = True) As Image
        Dim newWidth As Int32
        Dim newHeight As Int32
        If preserveAspectRatio Then
            Dim originalWidth As Int32 = image.Width
            Dim originalHeight As Int32 = image.Height
            Dim percentWidth As Single = CSng(size.Width) / CSng(originalWidth)
            Dim percentHeight As Single = CSng(size.Height) / CSng(originalHeight)
            ' The smaller ratio keeps both sides within the target: 400x200 into 100x100 gives
            ' ratios 0.25 and 0.5, so 0.25 is used and the result is 100x50.
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            newWidth = CInt(originalWidth * percent)
            newHeight = CInt(originalHeight * percent)
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        Return newImage
    End Function

    Sub New()
        ' Rimg is never assigned, so its zero width makes this call return Nothing at once.
        ImageCut(Nothing, Rimg)
    End Sub
End Class
