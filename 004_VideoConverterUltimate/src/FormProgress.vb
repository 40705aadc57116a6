' A progress window form that holds a file name, a file number, an information text, a progress
' value and a bar style.
Imports Zenvitor.Media.FFMpeg

Public Class FormProgress

    Private _information As String
    Dim _progress As Integer
    Dim _style As ProgressBarStyle

    Public Property _fileName As String
    Public Property fileNum As Integer


    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

    End Sub

    ''' <summary>
    ''' Reads and writes the public _fileName property, so both names share one value.
    ''' </summary>
    Public Property fileName As String
        Get
            Return _fileName
        End Get
        Set(value As String)
            _fileName = value
        End Set
    End Property

    Private Sub fileNames()

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that designer controls such as btnCancel exist before
    ''' any later setup.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub FormProgress_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
