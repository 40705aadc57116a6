''' <summary>
''' Supplies four empty overridable hooks named for form lifecycle stages, so subclasses override
''' only those they need.
''' </summary>
Public Class MainTabPage

    Public Overridable Sub OnFormClosed()

    End Sub

    Public Overridable Sub OnFormClosing()

    End Sub

    Public Overridable Sub OnFormLoad()

    End Sub

    Public Overridable Sub OnFormShown()
    End Sub
End Class
