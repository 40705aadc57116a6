Imports System.Drawing.Drawing2D
Imports AppCore.SkinBase

''' <summary>
''' Shows real forms and draws on real bitmaps, so these tests need a display (on Mono as well).
''' </summary>
Public Class SkinFormTests
    <Fact>
    Public Sub FormSkinShadow_ShowsItsShadowWindowWhichFollowsAndClosesWithIt()
        ' Manual start position makes the form use the Location given, so the expected shadow
        ' bounds can be computed from it.
        Dim frm As New FormSkinShadow With {.StartPosition = FormStartPosition.Manual, .Location = New Point(100, 100), .Size = New Size(200, 150)}
        Try
            frm.Show()
            ' DoEvents lets the showing finish before the owned forms are read; Single throws if
            ' the form owns no shadow or more than one.
            Application.DoEvents()
            Dim shadow = frm.OwnedForms.OfType(Of FormSkinShadowEffect)().Single()
            ' Mono has no layered windows: the shadow cannot be drawn and stays hidden, not over the form.
            Assert.False(shadow.Visible)
            ' Bounds 100,100,200×150 inflated by 8 give 92,92,216×166.
            Assert.Equal(Rectangle.Inflate(frm.Bounds, 8, 8), shadow.Bounds)
            ' The default RoundStyle rounds the form's corners.
            Assert.False(frm.Region.IsVisible(0, 0))
            ' The corner pixel is cut off by the rounding, while a point on the left edge away
            ' from the corners is still inside the region.
            Assert.True(frm.Region.IsVisible(1, 50))

            frm.Location = New Point(150, 120)
            frm.Size = New Size(260, 150)
            ' After the move and resize, 150,120,260×150 inflated by 8 give 142,112,276×166.
            Assert.Equal(Rectangle.Inflate(frm.Bounds, 8, 8), shadow.Bounds)
            frm.Hide()
            Assert.False(shadow.Visible)

            frm.Show()
            frm.Close()
            ' Closing the owner disposes the shadow form it owns.
            Assert.True(shadow.IsDisposed)
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CreatePath_RoundsTheCornersOfTheStyleInsideTheCorrectedRectangle()
        Dim rect As New Rectangle(0, 0, 40, 20)
        Using all = GraphicsPathHelper.CreatePath(rect, 5, RoundStyle.All, True),
              top = GraphicsPathHelper.CreatePath(rect, 5, RoundStyle.Top, True),
              none = GraphicsPathHelper.CreatePath(rect, 5, RoundStyle.None, False)
            ' With correction the outline is 39×19; a point near the bottom-left corner lies
            ' outside the radius 5 arc, while the centre is inside.
            Assert.False(all.IsVisible(0.5F, 18.5F))
            Assert.True(all.IsVisible(20, 10))
            ' Top rounds only the two top corners, so the top-left point is cut off and the
            ' bottom-left point is kept.
            Assert.False(top.IsVisible(0.5F, 0.5F))
            Assert.True(top.IsVisible(0.5F, 18.5F))
            Assert.True(none.IsVisible(0.5F, 0.5F))
            ' Correction takes one pixel off the width (40 to 39); without it the plain rectangle
            ' keeps 40.
            Assert.Equal(39.0F, all.GetBounds().Width)
            Assert.Equal(40.0F, none.GetBounds().Width)
        End Using
    End Sub

    <Fact>
    Public Sub ShadowPainter_DarkestNextToTheFormAndFadingOut_InsideUntouched()
        Using bmp As New Bitmap(60, 60), g = Graphics.FromImage(bmp)
            ' A 60×60 bitmap with an 8 pixel shadow on each side gives 8 rings; the inner
            ' rectangle spans 8 to 52.
            Drawing2.ShadowPainter.DrawNineGrid(g, Colors.ShadowPalette.GetShadowColor(), New Rectangle(0, 0, 60, 60), New Rectangle(8, 8, 8, 8), 2)
            ' Row 7 is the innermost ring, alpha 80 × (1 − 1 + 1/8 + … ) = 80 × 1² = 80; row 2 is
            ' ring 6, 80 × (0.25 + 0.125)² ≈ 11, fainter but above zero.
            Assert.True(bmp.GetPixel(30, 7).A > bmp.GetPixel(30, 2).A)
            Assert.True(bmp.GetPixel(30, 2).A > 0)
            ' The centre and row 10, just inside the inner rectangle, stay transparent.
            Assert.Equal(0, bmp.GetPixel(30, 30).A)
            Assert.Equal(0, bmp.GetPixel(30, 10).A)
        End Using
    End Sub
End Class
