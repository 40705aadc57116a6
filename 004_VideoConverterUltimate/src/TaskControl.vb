' Lets the user pick the one action to run after converting finishes: do nothing, shut down, lock,
' sleep or quit. Five menu items start with the checked states that globleset reports. A click
' marks the clicked item as the only checked one and saves all five states back through globleset.
' Every change to an item's check is passed on through MenuItemClick, which CreateDropDownLink
' uses to show the control in a drop-down under a link that names the chosen action.
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Partial Public Class TaskControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised from CheckedChanged, not from Click, so a single choice raises it once for each item
    ''' whose check flips: the item that loses its check as well as the one that gains it.
    ''' </summary>
    Public Event MenuItemClick As EventHandler

    ''' <summary>
    ''' Drawing resources built once by the shared constructor and shared by every instance of the
    ''' control.
    ''' </summary>
    Private Shared ReadOnly titleTextBrush As Brush
    Private Shared ReadOnly seperatorPen As Pen
    Private Shared ReadOnly strFormat As StringFormat

    Shared Sub New()
        titleTextBrush = New SolidBrush(Color.FromArgb(102, 102, 102))
        seperatorPen = New Pen(Color.FromArgb(214, 221, 229))

        strFormat = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        strFormat.LineAlignment = StringAlignment.Near
        strFormat.Alignment = StringAlignment.Center
    End Sub

    Private headerHeight As Integer

    Public Property Title() As String
        Get
            Return Me.title_
        End Get
        Set(ByVal value As String)
            Me.title_ = value
        End Set
    End Property
    Private title_ As String


    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadSkins()
        ' Handlers are bound only after LoadSkins has set the saved checks, so restoring them
        ' raises no MenuItemClick.
        BindMenuItemEvents()
    End Sub

    Private Sub LoadSkins()
        Me.miDoNothing.Checked = globleset.IsDoNothingSelected()
        Me.miShutdown.Checked = globleset.IsShutdownSelected()
        Me.miLock.Checked = globleset.IsLockSelected()
        Me.miSleep.Checked = globleset.IsSleepSelected()
        Me.miQuit.Checked = globleset.IsQuitSelected()
    End Sub

    Private Sub BindMenuItemEvents()
        AddHandler Me.miDoNothing.CheckedChanged, AddressOf OnMenuItemIsCheckedChanged
        AddHandler Me.miShutdown.CheckedChanged, AddressOf OnMenuItemIsCheckedChanged
        AddHandler Me.miLock.CheckedChanged, AddressOf OnMenuItemIsCheckedChanged
        AddHandler Me.miSleep.CheckedChanged, AddressOf OnMenuItemIsCheckedChanged
        AddHandler Me.miQuit.CheckedChanged, AddressOf OnMenuItemIsCheckedChanged
    End Sub

    Private Sub UpdateLanguage()
        Me.miDoNothing.ChangeText(FindStringByKey("Task.Finish.Do.Nothing"))
        Me.miShutdown.ChangeText(FindStringByKey("Task.Finish.Shutdown"))
        Me.miSleep.ChangeText(FindStringByKey("Task.Finish.sleep"))
        Me.miLock.ChangeText(FindStringByKey("Task.Finish.Lock Screen"))
        Me.miQuit.ChangeText(FindStringByKey("Task.Finish.quit"))
    End Sub

    ''' <summary>
    ''' Texts are set before MyBase.OnLoad, so Load handlers already see the localized item
    ''' captions.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        UpdateLanguage()
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' A click checks the item alone and makes its action the one after converting.
    ''' </summary>
    Private Sub OnMenuItemClick(sender As Object, e As System.EventArgs) Handles miDoNothing.Click, miShutdown.Click, miLock.Click, miSleep.Click, miQuit.Click
        ' The item's Tag is shifted by one into the numbering that UpdateSelectItem uses. A Tag of
        ' 1 gives 2, which leaves only miShutdown checked.
        selectedTask = CInt(DirectCast(sender, MainMenuItem).Tag) + 1
        UpdateSelectItem()
        ' Saving runs after the checks are updated, so the stored states show the new choice.
        SaveSelectedItem()
    End Sub

    Private Sub OnMenuItemIsCheckedChanged(sender As Object, e As System.EventArgs)
        RaiseEvent MenuItemClick(sender, e)
    End Sub


    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

#Region "Save selected items as default"

    ''' <summary>
    ''' Writes every item's state, not only the checked one, so a choice that was checked before is
    ''' stored as cleared.
    ''' </summary>
    Public Sub SaveSelectedItem()
        globleset.SaveTaskSelection(Me.miDoNothing, Me.miDoNothing.Checked)
        globleset.SaveTaskSelection(Me.miShutdown, Me.miShutdown.Checked)
        globleset.SaveTaskSelection(Me.miLock, Me.miLock.Checked)
        globleset.SaveTaskSelection(Me.miSleep, Me.miSleep.Checked)
        globleset.SaveTaskSelection(Me.miQuit, Me.miQuit.Checked)
    End Sub

#End Region

    Private selectedTask As Integer
    ''' <summary>
    ''' Each branch sets all five items, which keeps exactly one checked. A selectedTask outside 1
    ''' to 5 matches no branch and leaves the checks as they are.
    ''' </summary>
    Public Sub UpdateSelectItem()
        If selectedTask = 1 Then
            Me.miDoNothing.Checked = True
            Me.miShutdown.Checked = False
            Me.miLock.Checked = False
            Me.miSleep.Checked = False
            Me.miQuit.Checked = False
        ElseIf selectedTask = 2 Then
            Me.miDoNothing.Checked = False
            Me.miShutdown.Checked = True
            Me.miLock.Checked = False
            Me.miSleep.Checked = False
            Me.miQuit.Checked = False
        ElseIf selectedTask = 3 Then
            Me.miDoNothing.Checked = False
            Me.miShutdown.Checked = False
            Me.miLock.Checked = True
            Me.miSleep.Checked = False
            Me.miQuit.Checked = False
        ElseIf selectedTask = 4 Then
            Me.miDoNothing.Checked = False
            Me.miShutdown.Checked = False
            Me.miLock.Checked = False
            Me.miSleep.Checked = True
            Me.miQuit.Checked = False
        ElseIf selectedTask = 5 Then
            Me.miDoNothing.Checked = False
            Me.miShutdown.Checked = False
            Me.miLock.Checked = False
            Me.miSleep.Checked = False
            Me.miQuit.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' A link named after the chosen action that drops the menu down above itself, so that a bar
    ''' offers the choice; picking an action renames the link and closes the menu.
    ''' </summary>
    Public Shared Function CreateDropDownLink() As LinkLabel
        Dim menu As New TaskControl
        ' The starting caption comes from the stored finish task in AppSettings, converted to
        ' text, rather than from the menu.
        Dim link As New LinkLabel With {.AutoSize = True, .Dock = DockStyle.Right, .TextAlign = ContentAlignment.MiddleRight,
                                        .Text = CType(AppSettings.ConvertFinishTask, AppSettings.FinishTask).ToText()}
        Dim dropDown As New ToolStripDropDown With {.Padding = Padding.Empty}
        ' AutoSize is off so the host keeps the control's designed size inside the drop-down.
        dropDown.Items.Add(New ToolStripControlHost(menu) With {.AutoSize = False, .Size = menu.Size, .Margin = Padding.Empty, .Padding = Padding.Empty})
        AddHandler link.Click, Sub() dropDown.Show(link, Point.Empty, ToolStripDropDownDirection.AboveRight)
        AddHandler menu.MenuItemClick, Sub(sender As Object, e As EventArgs)
                                           ' One choice raises MenuItemClick for both the item
                                           ' being cleared and the item being checked. Returning
                                           ' on the cleared one means only the new choice renames
                                           ' the link and closes the menu.
                                           If Not DirectCast(sender, MainMenuItem).Checked Then Return
                                           link.Text = DirectCast(sender, MainMenuItem).TextStr
                                           dropDown.Close()
                                       End Sub
        Return link
    End Function

    ''' <summary>
    ''' Stretches every item to the control's current width. Call it after the control is resized.
    ''' </summary>
    Public Sub UpdateSize()
        Me.miDoNothing.Width = Me.Width
        Me.miShutdown.Width = Me.Width
        Me.miLock.Width = Me.Width
        Me.miSleep.Width = Me.Width
        Me.miQuit.Width = Me.Width
    End Sub
End Class
