Imports AppCore

Namespace TrackBars

Public Class VolumeVerticalBkg
  Inherits FormSkinLayered

  ''' <summary>
  ''' Read by VolumeVertical to size and place this form: 4 each side, 12 below.
  ''' </summary>
  Public Shared ReadOnly ToOwnerPadding As New Padding(4, 4, 4, 12)

  Private _skinBitmap As Bitmap

  ''' <summary>
  ''' The picture shown as the window, the size the form had when UpdateSkin last ran.
  ''' </summary>
  Private ReadOnly Property SkinBitmap As Bitmap
    Get
      If _skinBitmap Is Nothing Then UpdateSkin()
      Return _skinBitmap
    End Get
  End Property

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

  Private Sub UpdateSkin()
    _skinBitmap?.Dispose()
    _skinBitmap = New Bitmap(Math.Max(1, Me.Width), Math.Max(1, Me.Height))
  End Sub

  ''' <summary>
  ''' Paints the background image at (x, y), or the back colour when there is none.
  ''' </summary>
  Private Sub DrawImage(g As Graphics, x As Integer, y As Integer)
    If Me.BackgroundImage Is Nothing Then
      g.Clear(Me.BackColor)
    Else
      g.DrawImage(Me.BackgroundImage, x, y)
    End If
  End Sub

  Private Sub UpdateLayeredSkin()
    Me.UpdateLayeredWindow(SkinBitmap)
  End Sub

  Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
    MyBase.OnLoad(e)
    ' Hidden forms skip painting; OnVisibleChanged paints when shown.
    If Not Me.Visible Then Return
    Me.UpdateSkin()
    Draw()
  End Sub

End Class

End Namespace
