Namespace ListWatermarkStyle
    ''' <summary>
    ''' Data of ImageFlowLayoutPanel.ControlToAdd.
    ''' </summary>
    Public Class ControlToAddEventArgs
        Inherits EventArgs

    End Class
End Namespace
