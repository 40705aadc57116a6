Namespace Controls
    Partial Class ImageCheckBox

        Private Sub InitializeComponent()
            Name = "ImageCheckBox"
            MyBase.SetStyle(ControlStyles.Selectable, True)
        End Sub

    End Class

End Namespace
