' Base control that tracks hover and selection state and gives subclasses Overridable hooks for
' changes. Mouse enter and leave drive IsHovered. A click raises Clicked and then marks the
' control selected, unless it is already selected or SuspendBeSelected is True. Both setters
' ignore assignments that leave the value unchanged, so the hooks run only on real transitions.
Imports System.ComponentModel

Public Class GControl

    Public Event BSelected As EventHandler

    ''' <summary>
    ''' Raised after a click has gone through OnClick.
    ''' </summary>
    Public Event Clicked As EventHandler

    Private isSelected_, isHovered_ As Boolean


    Protected Property IsHovered As Boolean
        Get
            Return Me.isHovered_
        End Get
        Set(ByVal value As Boolean)
            ' Repeated enter or leave events with the same value do not call the hook again.
            If value = Me.isHovered_ Then Exit Property
            Me.isHovered_ = value
            Me.OnIsHoveredChanged()
        End Set
    End Property

    ''' <summary>
    ''' Clicks only ever set this to True, so clearing a selection is left to code that assigns the
    ''' property.
    ''' </summary>
    Public Property IsSelected As Boolean
        Get
            Return Me.isSelected_
        End Get
        Set(ByVal value As Boolean)
            If value = Me.isSelected_ Then Exit Property
            Me.isSelected_ = value
            Me.OnIsSelectedChanged()
        End Set
    End Property

    ''' <summary>
    ''' The same value as IsSelected.
    ''' </summary>
    <DefaultValue(False)>
    Public Property Selected As Boolean
        Get
            Return IsSelected
        End Get
        Set(value As Boolean)
            ' Goes through IsSelected so the change check and hook still apply.
            IsSelected = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property SuspendBeSelected As Boolean

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        ' Raised on every click, even when the selection below is skipped.
        RaiseEvent Clicked(Me, e)
        If Me.IsSelected OrElse Me.SuspendBeSelected Then
            Return
        End If
        Me.IsSelected = True
    End Sub
    ''' <summary>
    ''' Empty by default. Subclasses override it to react to hover changes, for example by
    ''' repainting.
    ''' </summary>
    Protected Overridable Sub OnIsHoveredChanged()

    End Sub

    Protected Overridable Sub OnIsSelectedChanged()

    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)

        Me.IsHovered = True
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)

        Me.IsHovered = False
    End Sub
End Class
