' Shows a row of plain labels: the normal texts first, then the highlighted ones, coloured with
' NormalForeColor or HighlightForeColor. SetTexts disposes the previous labels, builds new ones
' from its two arrays and calls UpdateLayout. UpdateLayout clears the children and places each
' label left to right at an equal width and the full client height. Colours are copied into each
' label when it is created, so changing the colour properties later only affects labels made by
' the next SetTexts call.
#Region "using"

Imports System.ComponentModel.Design

#End Region ' using

Public Partial Class HtmlLabel

#Region "Declare"

    ''' <summary>
    ''' These lists are Nothing until the first SetTexts call. After that, they hold the labels
    ''' currently shown.
    ''' </summary>
    Private normalLabels As List(Of Label)
    Private highlightLabels As List(Of Label)

#End Region

    Property NoTextPadding As Boolean

#Region "ColorProperty"

    Private normalForeColor_, highlightForeColor_ As Color

    Property HighlightForeColor() As Color
        Get
            Return Me.highlightForeColor_
        End Get

        Set(ByVal Value As Color)
            Me.highlightForeColor_ = Value
        End Set

    End Property

    Property NormalForeColor() As Color
        Get
            Return Me.normalForeColor_
        End Get

        Set(ByVal Value As Color)
            Me.normalForeColor_ = Value
        End Set

    End Property

#End Region '' ColorProperty

#Region "Init"

    Sub New()

        Me.InitializeComponent()
        ' Scaling is turned off so the pixel sizes that UpdateLayout assigns are not rescaled by
        ' the container.
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.None

    End Sub

    ''' <summary>
    ''' Returns an unparented label whose colour is fixed from the chosen field at this moment.
    ''' </summary>
    Private Function CreateLable(ByVal str As String, ByVal highlight As Boolean) As Label

        Dim lable As New Label
        lable.Text = str
        lable.TextAlign = ContentAlignment.MiddleCenter

        If highlight Then
            lable.ForeColor = Me.highlightForeColor_
        Else
            lable.ForeColor = Me.normalForeColor_
        End If
        Return lable

    End Function

    Sub SetTexts(ByVal normalTexts() As String, ByVal highlightTexts() As String)

        ' The old labels are disposed before the lists are replaced, because once the lists are
        ' reassigned nothing else here refers to them.
        If Me.normalLabels IsNot Nothing Then
            For Each lable As Label In Me.normalLabels
                lable.Dispose()
            Next
        End If
        If Me.highlightLabels IsNot Nothing Then
            For Each lable As Label In Me.highlightLabels
                lable.Dispose()
            Next
        End If

        Me.normalLabels = New List(Of Label)
        Me.highlightLabels = New List(Of Label)

        ' A Nothing array is treated as empty.
        If normalTexts IsNot Nothing Then

            For Each str As String In normalTexts
                Me.normalLabels.Add(Me.CreateLable(str, False))
            Next

        End If
        If highlightTexts IsNot Nothing Then
            For Each str As String In highlightTexts
                Me.highlightLabels.Add(Me.CreateLable(str, True))
            Next

        End If
        ' UpdateLayout relies on both lists having just been assigned above.
        Me.UpdateLayout()

    End Sub

    Private Sub UpdateLayout()
        Me.Controls.Clear()
        ' With no texts at all, the control is left empty, and the division below never sees zero.
        If normalLabels.Count + highlightLabels.Count = 0 Then
            Exit Sub
        End If
        ' The width is 100 divided by the label count, regardless of the control's width. For 3
        ' labels that is 33.33, which becomes 33 in Size, so labels sit at x 0, 33 and 66.
        Dim lableWidth As Single = 100 / (normalLabels.Count + highlightLabels.Count)


        Dim nextLeft As Integer = 0

        For Each lable As Label In Me.normalLabels
            ' Setting Parent adds the label to Controls again after the Clear above.
            lable.Parent = Me
            lable.Location = New Point(nextLeft, 0)
            lable.Size = New Size(lableWidth, Me.ClientSize.Height)
            nextLeft = lable.Right
        Next

        ' Highlighted labels continue from the nextLeft reached by the normal ones.
        For Each lable As Label In Me.highlightLabels
            lable.Parent = Me
            lable.Location = New Point(nextLeft, 0)
            lable.Size = New Size(lableWidth, Me.ClientSize.Height)
            nextLeft = lable.Right
        Next


    End Sub

#End Region ' Init

End Class
