' Wraps an inner TextBox, Txtstr, inside a RoundControl and keeps the outer height equal to the
' inner box's height. Text and ReadOnly are forwarded to the inner box, and the box is exposed
' directly. Text changes force a repaint, and each paint copies the enabled state inward.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

<ToolboxItem(True)> Partial Public Class RoundTextBox
    Inherits RoundControl

    Shared normalBorderPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(214, 221, 229))

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OnTextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtstr.TextChanged
        ' Paints at once through a temporary Graphics, which Using disposes, by calling OnPaint
        ' directly instead of waiting for an invalidated repaint.
        Using g As System.Drawing.Graphics = Me.CreateGraphics
            OnPaint(New PaintEventArgs(g, Me.ClientRectangle))
        End Using
    End Sub

    Private Sub OnTextBoxSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtstr.SizeChanged
        ' Keeps the outer control as tall as the inner box, for example after its font grows.
        Me.Height = Txtstr.Height
    End Sub
    Private Sub OnTextBoxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtstr.GotFocus

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        Me.Height = Txtstr.Height

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        ' Go off and draw the background, border, shadow, etc.
        MyBase.OnPaint(e)

        ' The inner box's enabled state follows the outer control only when a paint runs.
        If Me.Enabled = True Then
            Txtstr.Enabled = True
        Else
            Txtstr.Enabled = False
        End If


    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        ' Set the height of the control based on the contents within to allow for 
        ' Font sizing to automatically resize.
        Me.Height = Txtstr.Height

    End Sub

    Protected Overridable Sub SetTextBoxLayout()
        If (Txtstr IsNot Nothing) Then
            ' With DoCornerDiameter 10, the inner box sits at X 6 (5 + 1). If both heights are
            ' equal, it sits at Y 1 (0 + 1), and its width is Me.Width minus 13.
            Txtstr.Location = New System.Drawing.Point(CInt(System.Math.Truncate(Me.DoCornerDiameter / 2)) + 1, _
                                                    CInt(System.Math.Truncate((Me.Height - Txtstr.Height) / 2)) + 1)
            Txtstr.Width = Me.Width - (CInt(System.Math.Truncate(Me.DoCornerDiameter / 2)) * 2) - 3
        End If

    End Sub

    Public Overloads Property [ReadOnly] As Boolean
        Get
            Return Txtstr.ReadOnly
        End Get
        Set(value As Boolean)
            Txtstr.ReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base Text, so reads and writes go to the inner box.
    ''' </summary>
    Public Overloads Property Text As [String]
        Get
            Return Txtstr.Text
        End Get
        Set(value As [String])
            Txtstr.Text = value
        End Set
    End Property

    Public ReadOnly Property TextBox As TextBox
        Get
            Return Me.Txtstr
        End Get
    End Property

End Class
