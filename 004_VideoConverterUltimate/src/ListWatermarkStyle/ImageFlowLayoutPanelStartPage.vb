' Sets up an image flow panel that scrolls, draws a single-line border and listens to its own
' resize and child add or remove events.
Namespace ListWatermarkStyle
Public Class ImageFlowLayoutPanelStartPage
    Inherits ImageFlowLayoutPanel


    ''' <summary>
    ''' Shadows hides the base BackColor, so this auto-property only stores a value, while a
    ''' base-typed reference still reaches the inherited color.
    ''' </summary>
    Public Shadows Property BackColor As Color


    Public Property BackColorWhenEmpty As Color

    Public Sub New()
        AutoScroll = True
        BorderStyle = BorderStyle.FixedSingle
        AddHandler SizeChanged, AddressOf flowLayoutPanel_SizeChanged
        AddHandler ControlRemoved, AddressOf flowLayoutPanel_ControlRemoved
        AddHandler ControlAdded, AddressOf flowLayoutPanel_ControlAdded

    End Sub


    Private Sub flowLayoutPanel_SizeChanged(ByVal sender As Object, ByVal args As EventArgs)

    End Sub

    Private Sub flowLayoutPanel_ControlRemoved(ByVal sender As Object, ByVal args As ControlEventArgs)

    End Sub

    Private Sub flowLayoutPanel_ControlAdded(ByVal sender As Object, ByVal args As ControlEventArgs)

    End Sub

End Class
End Namespace
