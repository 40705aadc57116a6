''' <summary>
''' The frame laid over a player to place and size a watermark; its TargetRectangle is the
''' watermark's rectangle on the player.
''' </summary>
Public Class FormPlayerWatermarkMask
    Inherits FormPlayerMask

    Public Sub New(parentControl As Control)
        MyBase.New(parentControl)
    End Sub

    ''' <summary>
    ''' The watermark being placed; moving or sizing the frame moves or sizes it.
    ''' </summary>
    Public Property Watermark As Watermark

    Private ReadOnly Property Picture As PictureBox
        Get
            Return DirectCast(ParentControl, PictureBox)
        End Get
    End Property

    ''' <summary>
    ''' Where the frame shows in the picture box, which fits it in keeping its aspect ratio.
    ''' </summary>
    Private Shared Function FrameBounds(picture As PictureBox) As RectangleF
        Dim client As RectangleF = picture.ClientRectangle
        If picture.Image Is Nothing Then Return client
        Dim ratio = Math.Min(client.Width / picture.Image.Width, client.Height / picture.Image.Height)
        Dim size As New SizeF(picture.Image.Width * ratio, picture.Image.Height * ratio)
        Return New RectangleF((client.Width - size.Width) / 2, (client.Height - size.Height) / 2, size.Width, size.Height)
    End Function

    ''' <summary>
    ''' The watermark's rectangle, given in pixels of its reference size, on the picture box.
    ''' </summary>
    Public Shared Function ToPicture(mark As Watermark, picture As PictureBox) As RectangleF
        Dim frame = FrameBounds(picture)
        Dim scaleX = frame.Width / mark.ReferenceSize.Width, scaleY = frame.Height / mark.ReferenceSize.Height
        Return New RectangleF(frame.X + mark.Rectangle.X * scaleX, frame.Y + mark.Rectangle.Y * scaleY, mark.Rectangle.Width * scaleX, mark.Rectangle.Height * scaleY)
    End Function

    ''' <summary>
    ''' Shows the frame around mark on the player.
    ''' </summary>
    Public Sub Place(mark As Watermark)
        Watermark = Nothing
        Dim target = Picture.RectangleToScreen(Rectangle.Round(ToPicture(mark, Picture)))
        target.Inflate(EdgeThickness.Left, EdgeThickness.Top)
        Bounds = target
        Watermark = mark
        Invalidate()
        If Not Visible Then Show(Picture.FindForm())
    End Sub

    ''' <summary>
    ''' Inside the frame, the part of the picture under it and the watermark on that, so the frame
    ''' seems laid on the player; its edges are the handles.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        If Picture.Image Is Nothing OrElse Watermark Is Nothing Then Return
        Dim target = Rectangle.Round(TargetRectangle)
        Dim frame = FrameBounds(Picture)
        Dim below As RectangleF = Picture.RectangleToClient(OnScreen(target))
        Dim scaleX = Picture.Image.Width / frame.Width, scaleY = Picture.Image.Height / frame.Height
        e.Graphics.DrawImage(Picture.Image, target, New RectangleF((below.X - frame.X) * scaleX, (below.Y - frame.Y) * scaleY, below.Width * scaleX, below.Height * scaleY), GraphicsUnit.Pixel)
        If Watermark.IsAvailable Then e.Graphics.DrawImage(Watermark.Image, target, 0, 0, Watermark.Image.Width, Watermark.Image.Height, GraphicsUnit.Pixel, Watermark.ImageAttributes)
    End Sub

    ''' <summary>
    ''' A rectangle of the window on the screen. The window has no border, so its client area
    ''' starts at its location, which is already the new one while it moves.
    ''' </summary>
    Private Function OnScreen(rect As Rectangle) As Rectangle
        Return New Rectangle(Location + CType(rect.Location, Size), rect.Size)
    End Function

    Protected Overrides Sub OnMove(e As EventArgs)
        MyBase.OnMove(e)
        ResetTargetRectangle()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        ResetTargetRectangle()
    End Sub

    ''' <summary>
    ''' Gives the watermark the rectangle of the frame, back in pixels of its reference size.
    ''' </summary>
    Private Sub FormPlayerWatermarkMask_TargetRectangleChanged(sender As Object, e As PublicUntility.EventsPublic.TargetRectangleChangedEventArgs) Handles Me.TargetRectangleChanged
        If Watermark Is Nothing Then Return
        Dim frame = FrameBounds(Picture)
        Dim target As RectangleF = Picture.RectangleToClient(OnScreen(Rectangle.Round(TargetRectangle)))
        Dim scaleX = Watermark.ReferenceSize.Width / frame.Width, scaleY = Watermark.ReferenceSize.Height / frame.Height
        Watermark.Rectangle = New RectangleF((target.X - frame.X) * scaleX, (target.Y - frame.Y) * scaleY, target.Width * scaleX, target.Height * scaleY)
        Picture.Invalidate()
    End Sub

End Class
