Namespace Controls
    Partial Class ImageRepeatButton

        Protected Overrides Sub Dispose(disposing As Boolean)
            MyBase.Dispose(disposing)

            If disposing Then
                If _subscriber IsNot Nothing Then
                    _subscriber.Dispose()
                End If
            End If
        End Sub

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            '
            'ImageRepeatButton
            '
            Me.Name = "ImageRepeatButton"
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
