Imports CommonUtility

Namespace Controls
Partial Public Class GPopup
    Inherits ToolStripDropDown

    Private Class ToolStripCustomControlHost
        Inherits ToolStripControlHost

        ''' <summary>
        ''' set AutoSize = false
        ''' default AutoSize is true ,of cause when the Font with bigger then 12pt then can't show  full control
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Hosts a new empty Panel, whose size drives the item's size.
            MyBase.New(New Panel)
            Me.AutoSize = False
            ' Two pixels of vertical padding only.
            Me.Padding = New Padding(0, 2, 0, 2)
            Me.Margin = New Padding
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
            MyBase.OnFontChanged(e)
            ' Whatever font is assigned gets replaced with Fonts.Font12, keeping the item's font
            ' fixed.
            Me.Font = Fonts.Font12 'you can change as you like
        End Sub

        ''' <summary>
        ''' set the Size of Host equal the Size of Host.Control
        ''' </summary>
        ''' <param name="bounds"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetBounds(ByVal bounds As Rectangle)
            MyBase.SetBounds(bounds)
            ' Base bounds are applied first, then the host is resized to match the panel, so the
            ' panel's size always overrides layout.
            Me.Size = Me.Control.Size
        End Sub

        ''' <summary>
        ''' let the hosted control be selectable
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property CanSelect() As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overrides ReadOnly Property DefaultAutoToolTip() As Boolean
            Get
                Return False
            End Get
        End Property

    End Class

End Class
End Namespace
