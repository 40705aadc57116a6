Namespace TrackBars
Partial Class VolumeVerticalBkg

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  Private components As System.ComponentModel.IContainer

  Private Sub InitializeComponent()
    Me.SuspendLayout()
    '
    'VolumeVerticalBkg
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "VolumeVerticalBkg"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.ResumeLayout(False)
  End Sub
End Class
End Namespace
