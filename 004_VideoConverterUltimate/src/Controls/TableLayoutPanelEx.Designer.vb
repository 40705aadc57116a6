Namespace Controls
Partial Class TableLayoutPanelEx
    Inherits System.Windows.Forms.TableLayoutPanel

    '''<summary>
    ''' Releases the unmanaged resource and disposes of the managed resource used by the current instance of the <see cref="TableLayoutPanelEx"/> class. 
    '''</summary>
    '''<param name="disposing">Represents the intent to release unmanaged and managed resource or only managed resource. 
    ''' true - release both managed and unmanaged resource
    ''' false - release only unmanaged resource
    '''</param>
    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer. 
    ' Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
