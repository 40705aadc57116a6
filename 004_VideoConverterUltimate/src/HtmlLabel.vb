#Region "using"

Imports System.ComponentModel.Design

#End Region ' using

Public Partial Class HtmlLabel

#Region "Declare"

    Private normalLabels As List(Of Label)
    Private hightLabels As List(Of Label)

#End Region

    Property NoTextPadding As Boolean

#Region "ColorProperty"

    ''' <summary>
    ''' Read only when labels are made, so a colour change leaves existing labels alone until
    ''' SetTexts runs again.
    ''' </summary>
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
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.None

    End Sub

    Private Function CreateLable(ByVal str As String, ByVal hight As Boolean) As Label

        Dim lable As New Label
        lable.Text = str
        lable.TextAlign = ContentAlignment.MiddleCenter

        If hight Then
            lable.ForeColor = Me.highlightForeColor_
        Else
            lable.ForeColor = Me.normalForeColor_
        End If
        Return lable

    End Function

    ''' <summary>
    ''' Each call rebuilds both lists, and a Nothing array counts as empty.
    ''' </summary>
    Sub SetTexts(ByVal normalTexts() As String, ByVal hightTexts() As String)

        If Me.normalLabels IsNot Nothing Then
            For Each lable As Label In Me.normalLabels
                lable.Dispose()
            Next
        End If
        If Me.hightLabels IsNot Nothing Then
            For Each lable As Label In Me.hightLabels
                lable.Dispose()
            Next
        End If

        Me.normalLabels = New List(Of Label)
        Me.hightLabels = New List(Of Label)

        If normalTexts IsNot Nothing Then

            For Each str As String In normalTexts
                Me.normalLabels.Add(Me.CreateLable(str, False))
            Next

        End If
        If hightTexts IsNot Nothing Then
            For Each str As String In hightTexts
                Me.hightLabels.Add(Me.CreateLable(str, True))
            Next

        End If
        Me.UpdateLayout()

    End Sub

    Private Sub UpdateLayout()
        Me.Controls.Clear()
        ' Guards the division below against zero labels and leaves the control empty.
        If normalLabels.Count + hightLabels.Count = 0 Then
            Exit Sub
        End If
        ' The labels share 100 pixels, not the client width. With 3 labels each gets 33.33, which
        ' Size rounds to 33, so the row ends at 99.
        Dim lableWidth As Single = 100 / (normalLabels.Count + hightLabels.Count)


        Dim next_ As Integer = 0

        ' Plain words are always placed first, then the highlighted ones, each starting at the
        ' previous label's right edge.
        For Each lable As Label In Me.normalLabels
            lable.Parent = Me
            lable.Location = New Point(next_, 0)
            lable.Size = New Size(lableWidth, Me.ClientSize.Height)
            next_ = lable.Right
        Next

        For Each lable As Label In Me.hightLabels
            lable.Parent = Me
            lable.Location = New Point(next_, 0)
            lable.Size = New Size(lableWidth, Me.ClientSize.Height)
            next_ = lable.Right
        Next


    End Sub

#End Region ' Init

End Class
