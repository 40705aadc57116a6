#Region "Imports"

Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.ComponentModel

#End Region

''' <summary>
''' Double-clicking the control in the designer wires up CheckedChanged.
''' </summary>
<DefaultEvent("CheckedChanged")> _
Public Class CustCheckBox

    Public Event CheckedChanged As EventHandler

#Region "Base Code"

#Region "Global Variables"

    ''' <summary>
    ''' These fields are shared, so changing them alters the layout of every check box.
    ''' </summary>
    Private Shared imageSize As Size
    Private Shared imageTextSpacing As Integer
    Private Shared textStrFormat As StringFormat

    Private _checked As Boolean
    Private textStr_ As String
    Private tooltipText_ As String
    Shared Sub New()
        imageSize = New Size(16, 16)
        imageTextSpacing = 8
        Dim strFormat As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        strFormat.Alignment = StringAlignment.Center
        textStrFormat = strFormat
    End Sub

    ''' <summary>
    ''' The setter raises CheckedChanged on every assignment, even when the value is unchanged, and
    ''' passes Nothing as the event arguments.
    ''' </summary>
    Public Property [Checked]() As Boolean
        Get
            Return Me._checked
        End Get
        Set(ByVal value As Boolean)
            Me._checked = value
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
        ' Text starts after the image plus spacing, 24 pixels in, so a 100-pixel-wide control
        ' leaves 76 pixels for text.
        Return New Rectangle(Me.ClientRectangle.X + imageSize.Width + imageTextSpacing, 0, Me.ClientRectangle.Width - imageSize.Width - imageTextSpacing, Me.ClientRectangle.Height)
    End Function

    <Browsable(True)> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property TextStr() As String
        Get
            Return textStr_
        End Get
        Set(ByVal value As String)
            ' The value must not be Nothing; assigning the current text skips the resize and
            ' redraw.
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

End Class
