' Defines a form that holds one ProfileManager.Profile in a public read-write property for other
' code to set and read.
Imports System.Reactive.Linq
Imports Zenvitor.Media.FFMpeg

Public Class Form1

#Region "Properties"

    ''' <summary>
    ''' Nothing in this form assigns it, so it stays Nothing until a caller sets it.
    ''' </summary>
    Public Property CurProfile() As ProfileManager.Profile
#End Region

#Region "Events Subscriber"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

#End Region

#Region "Events Handler"

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

#End Region

End Class
