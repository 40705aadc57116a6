Partial Class ShadowWindow
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
        Me.ParentControl = Nothing
    End Sub

End Class
