Imports AppCore

Namespace TrackBars

Public Class VolumeVerticalBkg
  Inherits FormSkinLayered

  ''' <summary>
  ''' Read by VolumeVertical to size and place this form: 4 each side, 12 below.
  ''' </summary>
  Public Shared ReadOnly ToOwnerPadding As New Padding(4, 4, 4, 12)

  Public Sub New()
    Me.TopMost = True
    Me.InitializeComponent()
  End Sub

  Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
    MyBase.OnVisibleChanged(e)
    If Me.Visible Then
      Draw()
    End If
  End Sub

  Private Sub Draw()
    Using g As Graphics = Graphics.FromImage(Me.SkinBitmap)
      Me.DrawImage(g, 0, 0)
    End Using
    Me.UpdateLayeredSkin()
  End Sub

  Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
    ' Hidden forms skip painting; OnVisibleChanged paints when shown.
    If Not Me.Visible Then Return
    Me.UpdateSkin()
    Draw()
  End Sub

End Class

End Namespace
