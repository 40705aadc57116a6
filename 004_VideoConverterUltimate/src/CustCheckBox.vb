' Implements a self-painted check box that shows one of four images, chosen by checked state and
' pointer hover, followed by a caption. Clicks toggle Checked, whose setter raises CheckedChanged
' and repaints. Mouse enter and leave set a hover flag that OnPaint reads. With AutoSize on,
' UpdateWidth resizes the control to fit image, gap and measured caption whenever TextStr or Text
' changes.
#Region "Imports"

Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.ComponentModel

#End Region

<DefaultEvent("CheckedChanged")> _
Public Class CustCheckBox

    Public Event CheckedChanged As EventHandler

#Region "Base Code"

#Region "Global Variables"

    Private Shared imageSize As Size
    Private Shared imageTextSpacing As Integer
    Private Shared textStrFormat As StringFormat

    Private _checked As Boolean
    Private textStr_ As String
    Private tooltipText_ As String
    ''' <summary>
    ''' Runs once for the class, so every instance shares a 16 by 16 image and an 8-pixel gap, which
    ''' puts the text 24 pixels in from the left. The text is centred horizontally without wrapping
    ''' or clipping, and its vertical alignment stays at the top of the text area.
    ''' </summary>
    Shared Sub New()
        imageSize = New Size(16, 16)
        imageTextSpacing = 8
        Dim strFormat As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        strFormat.Alignment = StringAlignment.Center
        textStrFormat = strFormat
    End Sub

    Public Property [Checked]() As Boolean
        Get
            Return Me._checked
        End Get
        Set(ByVal value As Boolean)
            Me._checked = value
            ' Raised on every assignment, even when the value is unchanged, and with Nothing as
            ' the event argument, so handlers must not read e.
            RaiseEvent CheckedChanged(Me, Nothing)
            Invalidate()
        End Set
    End Property


    Private mouseIsOn As Boolean

#End Region

#Region "Paint"

    Private Function GetImageRect() As Rectangle
        Return New Rectangle(Me.ClientRectangle.X + 1, 2, imageSize.Width, imageSize.Height)
    End Function

    Private Function GetTextRect() As Rectangle
        ' The text area runs from x 24 to the right edge at full height; a 100-pixel-wide control
        ' gets a 76-pixel-wide text area.
        Return New Rectangle(Me.ClientRectangle.X + imageSize.Width + imageTextSpacing, 0, Me.ClientRectangle.Width - imageSize.Width - imageTextSpacing, Me.ClientRectangle.Height)
    End Function

    <Browsable(True)> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property TextStr() As String
        Get
            Return textStr_
        End Get
        Set(ByVal value As String)
            ' Assigning the same string does nothing; a new one resizes the control under
            ' AutoSize, and Refresh then repaints at once rather than waiting for the queued
            ' invalidation.
            If Not value.Equals(textStr_) Then
                textStr_ = value
                UpdateWidth()
                Invalidate()
                Me.Refresh()
            End If

        End Set
    End Property


    Public Property TooltipText() As String
        Get
            Return tooltipText_
        End Get
        Set(ByVal value As String)
            tooltipText_ = value
        End Set
    End Property

#End Region

    Public Property UseVisualStyleBackColor As Boolean

#End Region

#Region "Skin"

    Public Enum enumState
        StateUnchecked
        StateChecked
    End Enum

    ''' <summary>
    ''' Unchecked, unchecked with the pointer over it, checked, checked with the pointer over it.
    ''' </summary>
    Public Property ButtonImage1 As Image
    Public Property ButtonImage2 As Image
    Public Property ButtonImage3 As Image
    Public Property ButtonImage4 As Image

    Public Property Spacing As Integer

    Public Property TextMarginLeft As Integer

    ''' <summary>
    ''' Colour of the text; Color.Empty uses ForeColor.
    ''' </summary>
    Public Property TextColor As Color

    ''' <summary>
    ''' Checked as an enumState.
    ''' </summary>
    Public Property State As enumState
        Get
            Return If(Me.Checked, enumState.StateChecked, enumState.StateUnchecked)
        End Get
        Set(ByVal value As enumState)
            Me.Checked = (value = enumState.StateChecked)
        End Set
    End Property

    ''' <summary>
    ''' The caption: TextStr when set, otherwise Text.
    ''' </summary>
    Private ReadOnly Property Caption As String
        Get
            ' Falls back to Text only when TextStr is Nothing; an empty TextStr still takes
            ' precedence and shows no caption.
            Return If(Me.textStr_, Me.Text)
        End Get
    End Property

    ''' <summary>
    ''' With AutoSize, the control is as wide as the image, the spacing and the caption.
    ''' </summary>
    Private Sub UpdateWidth()
        If Not Me.AutoSize Then Return
        ' Example: a caption measuring 60 pixels gives a width of 16 + 8 + 60 = 84.
        Dim textWidth As Integer = TextRenderer.MeasureText(If(Me.Caption, ""), Me.Font).Width
        Me.Width = imageSize.Width + imageTextSpacing + textWidth
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' Toggled before the base call so that Click handlers already see the new state.
        Me.Checked = Not Me.Checked
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        ' The hover flag makes OnPaint pick the second or fourth image.
        mouseIsOn = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        mouseIsOn = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' The base call comes first so TextChanged handlers run before the width and repaint
        ' update.
        MyBase.OnTextChanged(e)
        UpdateWidth()
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Checked picks image 3 or 4 and unchecked picks 1 or 2, with hover choosing the later
        ' one; a missing image leaves only the caption drawn.
        Dim img As Image = If(Me.Checked, If(mouseIsOn, Me.ButtonImage4, Me.ButtonImage3), If(mouseIsOn, Me.ButtonImage2, Me.ButtonImage1))
        If img IsNot Nothing Then e.Graphics.DrawImage(img, GetImageRect())
        Using brush As New SolidBrush(If(Me.TextColor.IsEmpty, Me.ForeColor, Me.TextColor))
            e.Graphics.DrawString(Me.Caption, Me.Font, brush, GetTextRect(), textStrFormat)
        End Using
    End Sub

#End Region

End Class
