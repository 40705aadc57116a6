''' <summary>
''' Skinned frame of the program's dialogs (edit, trim, player, settings, preset, register, trial
''' reminder, countdown, output size, message box, progress): caption, body and bottom bar
''' settings for the designer, and closing with a result.
''' </summary>
Public Class FormSkinFramePop
    Inherits FormSkinFrame

    ''' <summary>
    ''' Which border of the dialog is drawn without shadow.
    ''' </summary>
    Public Enum ClearShadowType
        None
        WestBorder
    End Enum

    ''' <summary>
    ''' A button of the caption bar; ToolBarTip is the tip shown for it.
    ''' </summary>
    Public Class CaptionButton
        Public Property ToolBarTip As String
    End Class

    Private normalBounds As Rectangle

    ''' <summary>
    ''' The caption's stay-on-top button.
    ''' </summary>
    Protected ReadOnly CBtnTopMost As New CaptionButton

    Public Property HasCaption As CaptionStyles = CaptionStyles.Standard
    Public Property CaptionFont As Font
    Public Property BodyPadding As Padding
    Public Property IsDrawGlass As Boolean
    Public Property ShadowBottom As Integer
    Public Property HasBottomBar As Boolean
    Public Property HasStatusControls As Boolean
    Public Property HasTopBar As Boolean
    Public Property SystemBoxFore As Color
    Public Property clear_shadow_type As ClearShadowType

    ''' <summary>
    ''' The caption is written in CaptionFont once the designer sets one.
    ''' </summary>
    Protected Overrides ReadOnly Property TitleFont As Font
        Get
            Return If(CaptionFont, MyBase.TitleFont)
        End Get
    End Property

    ''' <summary>
    ''' Closes the dialog with Cancel.
    ''' </summary>
    Protected Sub CloseForm()
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Closes the dialog with OK.
    ''' </summary>
    Protected Sub CloseFormOK()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Shrinks the dialog to the working area of its screen and moves it wholly onto it.
    ''' </summary>
    Protected Sub FitToScreen()
        Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
        Me.Size = New Size(Math.Min(Width, area.Width), Math.Min(Height, area.Height))
        Me.Location = New Point(Math.Max(area.Left, Math.Min(Left, area.Right - Width)),
                                Math.Max(area.Top, Math.Min(Top, area.Bottom - Height)))
    End Sub

    ''' <summary>
    ''' True covers the whole screen; False gives back the bounds the dialog had before.
    ''' </summary>
    Protected Overridable Sub OnFullScreen(ByVal fullScreen As Boolean)
        If fullScreen Then
            normalBounds = Bounds
            Bounds = Screen.FromControl(Me).Bounds
        ElseIf Not normalBounds.IsEmpty Then
            Bounds = normalBounds
        End If
    End Sub

    ''' <summary>
    ''' The caption: the dialog's title in the header row, and its buttons.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.DrawString(Text, TitleFont, WinTitleBrush, GetTitleRect(), TitleTextFormat)
        DrawButtons(e.Graphics)
    End Sub

    ''' <summary>
    ''' A modal dialog opened over the main window puts the main window's disable mask between the
    ''' two while it is open.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim main As FormSkinFrameMain = Application.OpenForms.OfType(Of FormSkinFrameMain)().FirstOrDefault(Function(f) f.Visible)
        If Modal AndAlso main IsNot Nothing AndAlso main.AutoDisableMask AndAlso Not main.OwnedForms.OfType(Of FormDisableMask)().Any() Then
            main.ShowDisableMask(True, Me)
            AddHandler FormClosed, Sub() main.ShowDisableMask(False, Me)
        End If
    End Sub

    Protected Sub SetFormIcon(ByVal icon As Icon)
        Me.Icon = icon
    End Sub

End Class
