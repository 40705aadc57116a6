Namespace Controls
Partial Class ImageVolumeButton
    Inherits VideoConverterUltimate.Controls.ImageDropDownButton

    Private Sub InitializeComponent()
    End Sub

End Class
End Namespace
