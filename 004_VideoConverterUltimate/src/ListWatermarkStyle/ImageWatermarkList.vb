Namespace ListWatermarkStyle

    ''' <summary>
    ''' The list of watermark images shown in an ImageFlowLayoutPanel.
    ''' </summary>
    Public NotInheritable Class ImageWatermarkList

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The panel height up to which AddControl adds images; set by whoever builds the list.
        ''' </summary>
        Public Shared Property ImageWatermarkListHeight As Integer = Integer.MaxValue

        ''' <summary>
        ''' Repaints the panel of an image whose picture has changed.
        ''' </summary>
        Public Shared Sub MyButton_BackgroundImageChanged(sender As Object, e As EventArgs)
            DirectCast(sender, Control).Parent?.Invalidate()
        End Sub

    End Class

End Namespace
