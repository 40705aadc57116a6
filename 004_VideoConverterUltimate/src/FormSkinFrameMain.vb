' Draws and runs the main window's custom header on top of a skinned base frame: the title, the
' frame buttons, and a menu button and a store button placed left of the minimize button. The
' Get…ButtonRect overrides chain their positions: the close and minimize rects come from the base
' frame, the maximize rect takes the base minimize slot, and the menu and store rects are offset
' leftward from the shifted minimize rect. Mouse handlers compare Control.MousePosition with
' button rects offset by the form's Location, record hover and pressed flags, and repaint. OnPaint
' reads those flags through DrawButtons. ShowDisableMask keeps one FormDisableMask over the window
' and follows the window's moves and resizes.
Imports System.Drawing.Text

Public Class FormSkinFrameMain

    ''' <summary>
    ''' Shared by every instance; both the menu and store rects use this 18×18 size.
    ''' </summary>
    Private Shared buttonSize As Size = New Size(18,18)
    ''' <summary>
    ''' These brushes are Shared, so all instances draw with the same objects, and no instance
    ''' disposes them.
    ''' </summary>
    Private Shared winHeaderBrush_ As Brush = New SolidBrush(Images.MainHeaderBackColor)
    Private Shared CompanyNameBrush As Brush = New SolidBrush(Images.MainCompanyNameColor)
    Private Shared winTitleBrush_ As Brush = New SolidBrush(Images.MainProductNameColor)
    Private windowMovingRegion_ As Region
    Private buttonTopMargin As Integer
    Private buttonRightMargin As Integer
    Private buttonInnerSpacing As Integer
    Private disableMask As FormDisableMask
    Private showAccountAlert_ As Boolean
    Private newMessageCount_ As Integer
    Private mouseDownBtnMenu_ As Boolean
    Private mouseHoverBtnMenu_ As Boolean
    Private mouseDownBtnApps_ As Boolean
    Private mouseHoverBtnApps_ As Boolean
    Private mouseDownBtnMessage_ As Boolean
    Private mouseHoverBtnMessage_ As Boolean
    Private mouseDownBtnAccount_ As Boolean
    Private mouseHoverBtnAccount_ As Boolean
    Private mouseDownBtnStore_ As Boolean
    Private mouseHoverBtnStore_ As Boolean
    ''' <summary>
    ''' The header's menu box holds the menu and store buttons, with this spacing between them.
    ''' </summary>
    Private ReadOnly MenuBoxSizes As New List(Of Size) From {buttonSize, buttonSize}
    Private buttonSeparateSpacing As Integer = 4

    Private Overloads ReadOnly Property CompanyNameFont As Font
        Get
            ' A new Font is built on every read.
            Return New Font("Microsoft YaHei UI", 9, FontStyle.Regular ,GraphicsUnit.Pixel )
        End Get
        
    End Property

    Public Property AutoDisableMask As Boolean

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Return MyBase.CreateParams
        End Get
    End Property

    Protected Property MouseDownBtnApps As Boolean
        Get
            Return Me.mouseDownBtnApps_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseDownBtnApps_ = value
        End Set
    End Property

    Protected Property MouseDownBtnMenu As Boolean
        Get
            Return Me.mouseDownBtnMenu_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseDownBtnMenu_ = value
        End Set
    End Property

    Protected Property MouseDownBtnStore As Boolean
        Get
            Return Me.mouseDownBtnStore_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseDownBtnStore_ = value
        End Set
    End Property

    Protected Property MouseHoverBtnMenu As Boolean
        Get
            Return Me.mouseHoverBtnMenu_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseHoverBtnMenu_ = value
        End Set
    End Property

    Protected Property MouseHoverBtnStore As Boolean
        Get
            Return Me.mouseHoverBtnStore_
        End Get
        Set(ByVal value As Boolean)
            Me.mouseHoverBtnStore_ = value
        End Set
    End Property

    ''' <summary>
    ''' A new 11-pixel Font is built on each read, and DrawTitle reads it twice per paint.
    ''' </summary>
    Protected Overrides ReadOnly Property TitleFont As Font
        Get
            Return New Font("Microsoft YaHei UI", 11, FontStyle.Regular ,GraphicsUnit.Pixel )
        End Get
        
    End Property

    Private ReadOnly Property TitleRectDiff As Integer
        Get
            Return 5
        End Get
    End Property

    Private ReadOnly Property TitleTextSpacing As Integer
        Get
            Return 5
        End Get
     End Property

     Protected Overrides ReadOnly Property WindowMovingRegion As Region
         Get
             Return windowMovingRegion_
         End Get
     End Property

     Protected Overrides ReadOnly Property WinHeaderBrush As Brush
         Get
             Return winHeaderBrush_
         End Get
     End Property

    Protected Overrides ReadOnly Property WinTitleBrush As Brush
        Get
            Return winTitleBrush_
        End Get
    End Property

    ''' <summary>
    ''' Setup errors go to debug output and are swallowed, so the form is still constructed if a
    ''' handler fails to attach.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Try

            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            AutoDisableMask = True

            ' Any change to the UI preference collection goes to ApplyUserSettings, which by
            ' default only repaints.
            AddHandler AppSettings.UIPreference.CollectionChanged, Sub(ByVal sender As Object, ByVal e As EventArgs)
                                                                                        ApplyUserSettings()
                                                                                    End Sub

            ' On close, the preference watcher stops listening before UpdateUIFromSettings gives
            ' subclasses a final chance to sync their controls.
            AddHandler Me.FormClosed, Sub(ByVal sender As Object, ByVal e As FormClosedEventArgs)
                                          PreferenceSelector.Current.WatchProperties(AppSettings.UIPreference).StopListen()
                                          UpdateUIFromSettings()
                                      End Sub

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.Message+ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the user's settings to the window; a window with more settings adds its own.
    ''' </summary>
    Protected Overridable Sub ApplyUserSettings()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Brings the window's controls in line with the settings; a window with controls for settings
    ''' overrides it.
    ''' </summary>
    Protected Overridable Sub UpdateUIFromSettings()
    End Sub

    ''' <summary>
    ''' The part of the window below the header.
    ''' </summary>
    Protected Function GetClientBounds() As Rectangle
        ' Math.Max stops a negative height when the client area is shorter than the header: a
        ' client height of 20 with a header height of 30 gives 0.
        Return New Rectangle(0, HEADER_HEIGHT, ClientSize.Width, Math.Max(0, ClientSize.Height - HEADER_HEIGHT))
    End Function

    ''' <summary>
    ''' The store button sits left of the menu button, in the same row.
    ''' </summary>
    Protected Function GetStoreButtonRect() As Rectangle
        Dim menuRect As Rectangle = Me.GetMenuButtonRect
        ' The store rect ends buttonSeparateSpacing pixels before the menu rect begins: Left =
        ' menu.Left − 4 − 18 = menu.Left − 22. So the two rects never overlap.
        Return New Rectangle(menuRect.Left - buttonSeparateSpacing - FormSkinFrameMain.buttonSize.Width, menuRect.Top, FormSkinFrameMain.buttonSize.Width, FormSkinFrameMain.buttonSize.Height)
    End Function

    Private Sub DrawButtonAlert(ByVal graphics As Graphics, ByVal btnRect As Rectangle, ByVal img As Image, ByVal count As Integer)
        If MyBase.DesignMode Then
            Return
        End If
        graphics.DrawImage(img, btnRect)
        ' Counts of 100 or more collapse to "99+", so the text fits the 12×9 badge box.
        Dim countText As String = (If((count < 100), count.ToString, "99+"))
        Using countFont As New Font("Microsoft Sans Serif", 6, FontStyle.Regular, GraphicsUnit.Point), countFormat As New StringFormat With {
            .Alignment = StringAlignment.Far
        }
            ' The count is right-aligned in a box 14 pixels in from the button's right edge. A
            ' single digit sits 3 pixels down and longer text sits 1 pixel down, e.g. count 5
            ' gives top + 3 and count 150 ("99+") gives top + 1.
            graphics.DrawString(countText, countFont, Brushes.DarkRed, New RectangleF(CSng((btnRect.Right - 14)), CSng((btnRect.Top + If((countText.Length = 1), 3, 1))), 12, 9), countFormat)
        End Using
    End Sub

    ''' <summary>
    ''' The frame's buttons, then the menu button (three bars) and the store button (a bag).
    ''' </summary>
    Protected Overrides Sub DrawButtons(ByVal graphics As Graphics)
        If Not DesignMode Then
            MyBase.DrawButtons(graphics)
            Using pen As New Pen(WinTitleBrush, 1.5F)
                ' DrawButtonBack paints the background for the hover and pressed state and returns
                ' the rect that the icon is drawn inside.
                Dim rect As Rectangle = DrawButtonBack(graphics, Me.GetMenuButtonRect, Me.mouseHoverBtnMenu_, Me.mouseDownBtnMenu_)
                ' With an 18-pixel height the step is 9, so y takes Top, Top + 9 and Top + 18,
                ' giving the three bars.
                For y As Integer = rect.Top To rect.Bottom Step rect.Height \ 2
                    graphics.DrawLine(pen, rect.Left, y, rect.Right, y)
                Next
                rect = DrawButtonBack(graphics, Me.GetStoreButtonRect, Me.mouseHoverBtnStore_, Me.mouseDownBtnStore_)
                ' The bag body starts 4 pixels down. The arc is the top half of an ellipse 8
                ' pixels tall, from 180° sweeping 180°, which forms the handle above the body.
                graphics.DrawRectangle(pen, rect.Left, rect.Top + 4, rect.Width, rect.Height - 4)
                graphics.DrawArc(pen, rect.Left + 2, rect.Top, rect.Width - 4, 8, 180, 180)
            End Using
        End If
    End Sub

    Private Sub DrawTitle(ByVal graphics As Graphics)
        If Not MyBase.DesignMode Then
            ' The width is measured for Me.Text with the suffix "test" appended. The centred x is
            ' then moved a further 21 pixels left, and y is placed 10 pixels above the rect's
            ' vertical middle.
            Dim textSize As SizeF = graphics.MeasureString(Me.Text+"test", Me.TitleFont)
            Dim rectangle As Rectangle = Me.GetTitleRect
            Dim x As Single = ((rectangle.Left + (rectangle.Width \ 2)) - (textSize.Width \ 2))
            x=x - 21
            Dim y As Single = (rectangle.Top + ((rectangle.Height \ 2) - 10))
            graphics.DrawString(Me.Text, Me.TitleFont, WinTitleBrush, x, y)
            
        End If
    End Sub

    Protected Overrides Function GetCloseButtonRect() As Rectangle
        Dim rectangle As Rectangle = MyBase.GetCloseButtonRect
        ' Keeps the base frame's horizontal position and size and moves only the top to
        ' buttonTopMargin.
        Return New Rectangle(rectangle.Left, Me.buttonTopMargin, rectangle.Width, rectangle.Height)
        
    End Function

    Protected Overrides Function GetMaxButtonRect() As Rectangle
        ' The maximize button takes the place the base frame gives the minimize button, which
        ' GetMinButtonRect moves one place left.
        Dim rectangle As Rectangle = MyBase.GetMinButtonRect
        Return New Rectangle(rectangle.Left, Me.buttonTopMargin, (FormSkinFrameMain.buttonSize.Width + Me.buttonInnerSpacing), FormSkinFrameMain.buttonSize.Height)
    End Function

    Protected Function GetMenuButtonRect() As Rectangle
        Dim offset As Integer = (((Me.MenuBoxSizes.Count * Me.buttonSeparateSpacing) +((FormSkinFrameMain.buttonSize.Width + Me.buttonInnerSpacing) * Me.MenuBoxSizes.Count)) - 10)
        ' With 2 entries, a spacing of 4, a width of 18 and an inner spacing of 1, the offset is
        ' 2·4 + 19·2 − 10 = 36. Before the first activation, inner spacing is 0, so the offset is
        ' 34. The button sits 20 pixels below buttonTopMargin.
        Return New Rectangle((Me.GetMinButtonRect.Left - offset), Me.buttonTopMargin + 20, FormSkinFrameMain.buttonSize.Width, FormSkinFrameMain.buttonSize.Height)
    End Function

    Protected Overrides Function GetMinButtonRect() As Rectangle
        Dim rectangle As Rectangle = MyBase.GetMinButtonRect
        ' Moves the base minimize slot 28 pixels left (18 + 10) and widens it by
        ' buttonInnerSpacing: 19 pixels once the form has been activated.
        Return New Rectangle(((rectangle.Left - FormSkinFrameMain.buttonSize.Width) - 10), Me.buttonTopMargin, (FormSkinFrameMain.buttonSize.Width + Me.buttonInnerSpacing), FormSkinFrameMain.buttonSize.Height)
    End Function

    Protected Overrides Function GetTitleRect() As Rectangle
        Dim rectangle As Rectangle = MyBase.GetTitleRect
        
        ' Keeps the base size but pins the title rect to the origin. UpdateWindowMovingRegion and
        ' DrawTitle both use this position.
        Return New Rectangle(0, 0, rectangle.Width, rectangle.Height)
    End Function

    Protected Overridable Sub OnAccountButtonClicked()
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
        ' Activation and deactivation both set the spacings to 1. Only the first of these events
        ' changes layout, from the default 0 to 1, which widens the minimize and maximize rects by
        ' one pixel.
        Me.buttonRightMargin = 1
        Me.buttonInnerSpacing = 1
    End Sub


    Protected Overridable Sub OnAppsButtonClicked()
    End Sub

    Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
        MyBase.OnDeactivate(e)
        Me.buttonInnerSpacing = 1
        Me.buttonRightMargin = 1
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Me.showAccountAlert_ = True
        MyBase.OnLoad(e)
        ' The moving region is built after the base load, so it uses the size the form has after
        ' loading.
        Me.UpdateWindowMovingRegion
    End Sub

    Protected Overridable Sub OnMenuButtonClicked()
    End Sub


    Protected Overridable Sub OnMessageButtonClicked()
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
            ' Button rects are in form coordinates, so Location is added before comparing them
            ' with the screen-based MousePosition. The menu button is tested first, and a hit on
            ' it skips the store test.
            If New Rectangle(New Point(MyBase.Location.X + Me.GetMenuButtonRect.Left, MyBase.Location.Y + Me.GetMenuButtonRect.Top), Me.GetMenuButtonRect.Size).Contains(New Point(Control.MousePosition.X, Control.MousePosition.Y)) Then
                Me.OnMenuButtonClicked()
            ElseIf New Rectangle(New Point(MyBase.Location.X + Me.GetStoreButtonRect.Left, MyBase.Location.Y + Me.GetStoreButtonRect.Top), Me.GetStoreButtonRect.Size).Contains(New Point(Control.MousePosition.X, Control.MousePosition.Y)) Then
                Me.OnStoreButtonClicked()
            End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)


        MyBase.OnMouseDown(e)
       
            If New Rectangle ( New Point (MyBase.Location.X + Me.GetMenuButtonRect.Left, MyBase.Location.Y + Me.GetMenuButtonRect.Top), Me.GetMenuButtonRect.Size).Contains(New Point(Control.MousePosition.X, Control.MousePosition.Y)) Then
                Me.mouseDownBtnMenu_ = True
                ' Refresh repaints at once, so the pressed look shows while the button is still
                ' held.
                Me.Refresh()
            ElseIf New Rectangle(New Point(MyBase.Location.X + Me.GetStoreButtonRect.Left, MyBase.Location.Y + Me.GetStoreButtonRect.Top), Me.GetStoreButtonRect.Size).Contains(New Point(Control.MousePosition.X, Control.MousePosition.Y)) Then
                Me.mouseDownBtnStore_ = True
                Me.Refresh
            End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        Me.mouseHoverBtnMenu_ = False
        Me.mouseHoverBtnStore_ = False
        ' Both hover flags are cleared here. CheckMouseHover repaints only when a button is
        ' hovered, so this repaint is what removes the hover look.
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
       
            Me.CheckMouseHover(New Point(Control.MousePosition.X, Control.MousePosition.Y))
       
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' Both pressed flags are cleared wherever the button is released. Click dispatch happens
        ' separately in OnMouseClick.
        Me.mouseDownBtnMenu_ = False
        Me.mouseDownBtnStore_ = False
        Me.Refresh
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Capping MaximumSize at the working area of the current screen on every paint keeps a
        ' maximized window clear of the taskbar, even after the window moves to another screen.
        Me.MaximumSize = Screen.GetWorkingArea(Me).Size
        ' The incoming clip is saved and restored, so only the title and header buttons are
        ' limited to the client rectangle.
        Dim clip As Region = e.Graphics.Clip
        e.Graphics.Clip = New Region(MyBase.ClientRectangle)
        Me.DrawTitle(e.Graphics)
        Me.DrawButtons(e.Graphics)
        e.Graphics.Clip = clip
    End Sub

    Private Sub CheckMouseHover(ByVal pt As Point)
      
            Dim rectangle As New Rectangle
            If Not Me.WindowMovingRegion.IsVisible(pt) Then
                Return
            End If
            rectangle = GetMenuButtonRect()
            ' Same screen-offset conversion as in OnMouseDown, done here for the hover test.
            Dim EndRectMenu = New Rectangle(New Point(MyBase.Location.X + rectangle.Left, MyBase.Location.Y + rectangle.Top), rectangle.Size)
            Me.mouseHoverBtnMenu_ = EndRectMenu.Contains(pt)
            Dim EndRectStore = New Rectangle(New Point(MyBase.Location.X + Me.GetStoreButtonRect.Left, MyBase.Location.Y + Me.GetStoreButtonRect.Top), Me.GetStoreButtonRect.Size)
            Me.mouseHoverBtnStore_ = EndRectStore.Contains(pt)
            ' The form repaints only while one of the two buttons is hovered.
            If ((Me.mouseHoverBtnMenu_ OrElse Me.mouseHoverBtnStore_)) Then
                Me.Refresh
            End If

    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)

        ' Rebuilt on every size change, so the region keeps matching the form's size.
        UpdateWindowMovingRegion()

    End Sub

    ''' <summary>
    ''' Opens the store's page for buying the product.
    ''' </summary>
    Protected Overridable Sub OnStoreButtonClicked()
        ' Subclasses that override this replace the purchase page launch rather than adding to it,
        ' unless they call the base.
        Utility.LaunchWebPage(AppCore.BuyInfo.GetBuyNowUrl())
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
    End Sub


    ''' <summary>
    ''' Hiding closes the mask only when subOwner is given or the mask is visible. Otherwise the
    ''' mask is kept, and a later show just makes it visible again.
    ''' </summary>
    Public Sub ShowDisableMask(ByVal show As Boolean, Optional ByVal subOwner As Form = Nothing)
        If (show) Then
            If (disableMask Is Nothing) Then
                ' The mask starts with the form's exact Bounds. The move and resize handlers below
                ' then shift its top down by the header height, plus twice buttonTopMargin, plus
                ' 5.
                disableMask = New FormDisableMask()
                disableMask.Bounds = (Me.Bounds)
                AddHandler Me.LocationChanged, Sub(ByVal sender As Object, ByVal e As EventArgs)
                                                   ' This handler outlives the mask it was added for,
                                                   ' so it checks for Nothing after the mask has been
                                                   ' closed.
                                                   If (disableMask IsNot Nothing) Then
                                                       disableMask.Bounds = (Me.Bounds)
                                                       disableMask.Top = (disableMask.Top + (Me.GetClientBounds().Y + Me.buttonTopMargin * 2 + 5))
                                                   End If
                                               End Sub
              
                AddHandler Me.SizeChanged, Sub(ByVal sender As Object, ByVal e As EventArgs)
                                               ' The equality check skips the update when a resize
                                               ' leaves the bounds unchanged.
                                               If ((disableMask IsNot Nothing) AndAlso (Not (disableMask.Bounds = Me.Bounds))) Then
                                                   disableMask.Bounds = (Me.Bounds)
                                                   disableMask.Top = (disableMask.Top + (Me.GetClientBounds().Y + Me.buttonTopMargin * 2 + 5))
                                               End If
                                           End Sub

                disableMask.Show(Me, subOwner)
            Else
                disableMask.Visible = True
            End If
        Else
            If (((Not disableMask Is Nothing)) AndAlso ((Not subOwner Is Nothing) OrElse disableMask.Visible)) Then
                disableMask.Close()
                ' Clearing the field makes the next show create a fresh mask rather than reuse the
                ' closed one.
                disableMask = Nothing
            End If
        End If
    End Sub

    Private Sub UpdateWindowMovingRegion()
        ' An empty size gives a Nothing region.
        If (Me.Size.IsEmpty) Then
            Me.windowMovingRegion_ = Nothing
        Else
            Dim rectangle As Rectangle = Me.GetTitleRect
            ' The region begins at the title rect's origin, which is (0,0) from the GetTitleRect
            ' override, but spans the whole form size rather than just the header.
            rectangle.Size = Me.Size
            Me.windowMovingRegion_ = New Region(rectangle)
        End If
    End Sub


End Class
