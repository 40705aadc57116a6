' Custom radio button that replaces the standard painting with centered text and tracks whether
' the pointer is over it. Shared layout values are set once in the shared constructor. Each
' instance remeasures its text when created, when its text changes or when a child control is
' added. Mouse enter and leave events toggle a private hover flag.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class CustRadioButton
    Inherits RadioButton

    ' 保护边缘
    Private Shared ReadOnly textLeftPadding As Integer
    ' 默认大小
    Private Shared ReadOnly imageSize As Size
    ' 默认居中
    Private Shared ReadOnly strFormat As StringFormat
    ' 是否鼠标在上面
    Private mouseIsOn_ As Boolean

    Private components As IContainer

#Region "自定属性"

    ''' <summary>
    ''' Writes the backing field only when the value differs, so repeated enter or leave events
    ''' leave it unchanged.
    ''' </summary>
    Private Property MouseIsOn As Boolean
        Get
            Return mouseIsOn_
        End Get
        Set(ByVal value As Boolean)
            If value <> mouseIsOn_ Then
                mouseIsOn_ = value
            End If
        End Set
    End Property

#End Region

#Region "构造函数"

    ''' <summary>
    ''' Runs once for the type before first use, so every instance shares these values.
    ''' </summary>
    Shared Sub New()
        imageSize = New Size(18, 18)
        textLeftPadding = 4

        strFormat = New StringFormat(StringFormatFlags.NoClip Or StringFormatFlags.NoWrap)
        strFormat.Alignment = StringAlignment.Center
    End Sub
    ' CustRadioBtn
    Public Sub New()
        Me.MouseIsOn = False

        UpdateWidth()
    End Sub

#End Region

#Region "重载函数"

    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub
    Private Sub InitializeComponent()

    End Sub
    Protected Overrides Overloads Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        UpdateWidth()
    End Sub
    Protected Overrides Overloads Sub OnMouseEnter(ByVal eventargs As EventArgs)
        MyBase.OnMouseEnter(eventargs)
        Me.MouseIsOn = True
    End Sub
    Protected Overrides Overloads Sub OnMouseLeave(ByVal eventargs As EventArgs)
        MyBase.OnMouseLeave(eventargs)
        Me.MouseIsOn = False
    End Sub
    ''' <summary>
    ''' There is no call to the base OnPaint, so the standard radio glyph is not drawn. Only Text is
    ''' painted, in ForeColor, centered horizontally across the whole client rectangle, on one line
    ''' and without clipping.
    ''' </summary>
    Protected Overrides Overloads Sub OnPaint(ByVal pevent As PaintEventArgs)
        Dim rec As Rectangle = Me.ClientRectangle

        Dim g As Graphics = pevent.Graphics
        g.SmoothingMode = SmoothingMode.HighQuality

        Dim fs As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        fs.FormatFlags = StringFormatFlags.NoClip Or StringFormatFlags.NoWrap
        fs.Alignment = StringAlignment.Center
        ' 画字符串
        Dim txtColor As Color = Me.ForeColor
        Dim strBrush As Brush = New SolidBrush(txtColor)
        g.DrawString(Me.Text, Me.Font, strBrush, rec, fs)
        ' 释放资源
        strBrush.Dispose()
        fs.Dispose()

    End Sub
    Protected Overrides Overloads Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        UpdateWidth()
    End Sub

#End Region

#Region "内部方法"

    ''' <summary>
    ''' Measures Text with the generic typographic format and rounds up, so 41.2 pixels becomes 42.
    ''' For null or empty text, w keeps the client width.
    ''' </summary>
    Private Sub UpdateWidth()
        Dim w As Integer = Me.ClientRectangle.Width
        If Me.Text IsNot Nothing AndAlso Not Me.Text.Equals(System.String.Empty) Then
            Using g As Graphics = Me.CreateGraphics()
                w = CInt(Math.Ceiling(g.MeasureString(Me.Text, Me.Font, New PointF(0, 0), StringFormat.GenericTypographic).Width))
            End Using
        End If
    End Sub

#End Region
End Class
