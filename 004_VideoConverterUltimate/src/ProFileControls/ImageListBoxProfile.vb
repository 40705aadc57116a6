' A list box that shows Profile objects as icons. Assigning Items wraps each Profile in an
' ImageItemData, refills the base list, then rearranges and repaints; reading Items unwraps them
' in list order. Icons load lazily through the shared GetImage and are cached per Profile in a
' Hashtable that every instance shares. The so routine paints one item: a background when
' highlighted, the centred icon, and a focus rectangle.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports ProfileManager

Namespace ProFileControls
    Public Class ImageListBoxProfile
        Inherits ImageListBox
        ''' <summary>
        ''' Keyed by the Profile object itself, so equal-looking profiles that are different objects
        ''' get separate entries.
        ''' </summary>
        Private Shared ReadOnly ImageCache As Hashtable
        Private Shared ReadOnly Property GetFormatInfomations() As Dictionary(Of String, String)
            Get
                Return CacheProfile.Instance.GetFormatInfomations()
            End Get
        End Property
        Public Shadows Property Items() As Profile()
            Get
                Dim vec As List(Of Profile) = New List(Of Profile)()

                For i As Integer = 0 To m_items.Count - 1

                    vec.Add((DirectCast(m_items(i), ImageItemData)).Profile)
                Next

                Return vec.ToArray()
            End Get
            Set(ByVal value As Profile())
                ' Layout stays suspended until the whole list is rebuilt and rearranged, so it is
                ' not recomputed for each added item.
                SuspendLayout()
                m_items.Clear()

                For Each item As Profile In value


                    m_items.Add(New ImageItemData(item))
                Next

                ReArrangeImages()
                Invalidate()
                ResumeLayout()
            End Set
        End Property
        Shared Sub New()
            ImageCache = New Hashtable()
        End Sub

        Public Sub New()

        End Sub
        Private Shared Function GetImage(ByVal data As Object) As Image
            ' A miss leaves img as Nothing, which starts the lookup below.
            Dim img As Image = DirectCast(ImageCache(data), Image)

            If img Is Nothing AndAlso data IsNot Nothing Then
                Dim _product As Profile = CType(data, Profile)
                Try
                    Dim pid As String = _product.PID
                    ' Only the part of the PID before the first underscore is used, so "abc_2"
                    ' looks up "abc"; a PID with no underscore is used whole.
                    Dim startIndex As Integer = pid.IndexOf("_")

                    If startIndex >= 0 Then
                        pid = pid.Substring(0, startIndex)
                    End If

                    Dim tmp As Image = CacheProfile.Instance.GetImage(pid)

                    ' The shared image from CacheProfile is preferred, and the PngIcon file is
                    ' read only when it returns Nothing.
                    If tmp Is Nothing Then ImageCache(data) = Image.FromFile(_product.PngIcon) Else ImageCache(data) = tmp
                Catch
                End Try
            End If

            ' If loading failed, the empty Catch leaves no entry, so Nothing is returned and the
            ' load is tried again on the next paint.
            Return CType(ImageCache(data), Image)
        End Function
        Private Sub so(ByVal sender As Object, ByVal args As System.Windows.Forms.DrawItemEventArgs)
            ' An index of -1 or past the end of the list can arrive when there is nothing valid to
            ' paint, so drawing is skipped.
            If args.Index = -1 OrElse args.Index >= m_items.Count Then
                Return
            End If

            Dim item As ImageItemData = CType(m_items(args.Index), ImageItemData)
            Dim state As DrawItemState = args.State

            args.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            args.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            args.Graphics.PixelOffsetMode = PixelOffsetMode.Half
            Dim textSize As SizeF

            If DrawMode = DrawMode.OwnerDrawVariable Then
                textSize = args.Graphics.MeasureString("Sample", args.Font)
            End If

            If item IsNot Nothing Then
                Dim textHeight As Integer = If(DrawMode = DrawMode.OwnerDrawVariable, CInt(textSize.Height), args.Font.Height)
                Dim rc As Rectangle = args.Bounds
                rc.X += ItemMargin
                ' This rectangle has ImageSize dimensions and is offset by the margins; it serves
                ' as the focus rectangle and gives the horizontal centre for the icon.
                rc.Y += ItemMargin * 4
                rc.Height = ImageSize.Height
                rc.Width = ImageSize.Width
                Dim fillBackground As Boolean = ((state And DrawItemState.Selected) = DrawItemState.Selected) OrElse ((state And DrawItemState.HotLight) = DrawItemState.HotLight) OrElse _
                    args.Index = LastMouseEnteredIndex OrElse ContextWasOpened AndAlso ContextMenuStrip.Visible

                If fillBackground Then
                    args.DrawBackground()
                End If

                With item
                    Dim img As Image = GetImage(.Profile)
                    If img IsNot Nothing Then
                        ' Centres the icon horizontally in rc, e.g. X 4, width 48 and icon width
                        ' 32 give 4+24-16=12; the top stays 8 pixels below the item bounds.
                        args.Graphics.DrawImageUnscaled(img, rc.X + rc.Width / 2 - img.Width / 2, args.Bounds.Y + 8)
                    End If
                End With

                ' A focus rectangle is drawn for any state except None or plain Selected, for
                ' example Selected combined with Focus.
                If state <> DrawItemState.None AndAlso state <> DrawItemState.Selected Then
                    ControlPaint.DrawFocusRectangle(args.Graphics, rc)
                End If
            End If
        End Sub


        Private Sub sp(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs)
            ' Both mouse routines create an empty ContextMenuStrip when none is set, so a
            ' ContextMenuStrip object exists after either one has run.
            If ContextMenuStrip Is Nothing Then ContextMenuStrip = New ContextMenuStrip()

        End Sub


        Private Sub sq(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs)
            If ContextMenuStrip Is Nothing Then ContextMenuStrip = New ContextMenuStrip()

        End Sub
    End Class

End Namespace
