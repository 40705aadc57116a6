Namespace TrackBars
Partial Class VolumeVertical
  Inherits System.Windows.Forms.Form

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
      If disposing AndAlso bkgForm IsNot Nothing Then
        bkgForm.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  Private components As System.ComponentModel.IContainer

  Private Sub InitializeComponent()
    Me.trackbar = New Global.VideoConverterUltimate.Controls.Custom.TrackBarVertical()
    Me.SuspendLayout()
    '
    'trackbar
    '
    Me.trackbar.Name = "trackbar"
    Me.trackbar.TabIndex = 0
    '
    'VolumeVertical
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.Controls.Add(Me.trackbar)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "VolumeVertical"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.ResumeLayout(False)
  End Sub

  Private WithEvents trackbar As Global.VideoConverterUltimate.Controls.Custom.TrackBarVertical
End Class
End Namespace
