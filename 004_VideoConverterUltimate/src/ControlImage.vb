''' <summary>
''' Keeps up to five images for a control's states: default, mouse-enter, mouse-down, disabled and
''' selected. Each property setter stores the new image and then calls OnImageChanged, which raises
''' ImageChanged with this instance as sender. The event carries empty EventArgs and does not say
''' which state changed, so listeners must re-read whichever images they use. The setters do not
''' compare values, so reassigning the same image or Nothing still raises the event. Subclasses can
''' override OnImageChanged to act before raising the event, or instead of it.
''' </summary>
Public Class ControlImage

    Public Event ImageChanged As EventHandler

    Private _default As Image
    Private _mouseEnter As Image
    Private _mouseDown As Image
    Private _disabled As Image
    Private _selected As Image

    Public Sub New()

    End Sub

    Public Property [Default]() As Image
        Get
            Return _default
        End Get
        Set(ByVal value As Image)
            _default = value
            OnImageChanged(New System.EventArgs)
        End Set
    End Property

    Public Property Disabled() As Image
        Get
            Return _disabled
        End Get
        Set(ByVal value As Image)
            _disabled = value
            OnImageChanged(New System.EventArgs)
        End Set
    End Property

    Public Property MouseDown() As Image
        Get
            Return _mouseDown
        End Get
        Set(ByVal value As Image)
            _mouseDown = value
            OnImageChanged(New System.EventArgs)
        End Set
    End Property

    Public Property MouseEnter() As Image
        Get
            Return _mouseEnter
        End Get
        Set(ByVal value As Image)
            _mouseEnter = value
            OnImageChanged(New System.EventArgs)
        End Set
    End Property

    Public Property Selected() As Image
        Get
            Return Me._selected
        End Get
        Set(ByVal value As Image)
            _selected = value
            OnImageChanged(New EventArgs)
        End Set
    End Property

    Protected Overridable Sub OnImageChanged(ByVal e As System.EventArgs)
        RaiseEvent ImageChanged(Me, e)
    End Sub

End Class
