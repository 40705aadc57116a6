Imports System.IO
Imports VideoConverterUltimate.upgrade
Imports System.Reactive.Linq
Imports cms = VideoConverterUltimate.FileOperationHelperManager.ConflictModeState
Imports VideoConverterUltimate.GlassInterop
Partial Public Class FormPlayer
    Public Property PlayTask As TaskItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub LoadSkins()
        Me.picPlayer.BackColor = SkinsManager.BackColor1
        Me.tbProgressBar.BackColor = SkinsManager.BackColor1


    End Sub

    Private Sub UpdateLanguage()

    End Sub

    Private Sub UpdateLayout()
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Skins are applied before MyBase.OnLoad, so Load handlers see the skinned colors.
        LoadSkins()
        UpdateLayout()

        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        If Me.Visible Then

            ' A user close only hides the window and skips the base FormClosed handlers; any other
            ' close reason closes and raises them.
            If Not e.CloseReason = CloseReason.UserClosing Then
                Me.Close()
                MyBase.OnFormClosed(e)
            Else
                Me.Hide()
            End If
        Else
            MyBase.OnFormClosed(e)
        End If


    End Sub

    Private Sub btnFullScreen_CheckedChanged(sender As Object, e As EventArgs) Handles btnFullScreen.CheckedChanged



        Me.OnFullScreen(btnFullScreen.Checked)


    End Sub

    Private Sub btnScreenshot_Click(sender As Object, e As EventArgs) Handles btnScreenshot.Click

    End Sub


    Private Sub btnOpenFolder_Click(sender As Object, e As EventArgs) Handles btnOpenFolder.Click
        Try
            ' Any failure, such as PlayTask being Nothing or a path with invalid characters, is
            ' swallowed and no folder opens.
            Dim targetFolder = System.IO.Path.GetDirectoryName(Me.PlayTask.TargetFile)
            If Not String.IsNullOrEmpty(targetFolder) AndAlso System.IO.Directory.Exists(targetFolder) Then
                Dim info = New System.IO.DirectoryInfo(targetFolder)
                ' Process.Start can return Nothing here; Using accepts Nothing and otherwise
                ' releases the process handle.
                Using pro = Process.Start(info.FullName)

                End Using
            End If
        Catch
        End Try
    End Sub


End Class
