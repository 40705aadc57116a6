' Extends the image button with shared streams of left-button presses and releases, plus
' adjustable delay and interval settings with defaults of 600 and 300.
Imports System.ComponentModel
Imports System.Reactive.Linq
Imports System.Reactive.Windows.Forms

Namespace Controls
    Public Class ImageRepeatButton
        Inherits ImageButton

        Private ReadOnly _obMouseDown As IObservable(Of Reactive.Unit)
        Private ReadOnly _obMouseUp As IObservable(Of Reactive.Unit)

        Private _subscriber As IDisposable

        <DefaultValue(600)>
        Public Property Delay As Integer = 600
        <DefaultValue(300)>
        Public Property Interval As Integer = 300

        Public Sub New()
            InitializeComponent()
            ' Other buttons are filtered out, and Publish().RefCount() shares one event hook among
            ' all subscribers, attaching on the first subscription and detaching when the last one
            ' is disposed.
            _obMouseDown = (From args In Observable.FromEventPattern(Of MouseEventArgs)(Me, "MouseDown") Where args.EventArgs.Button = MouseButtons.Left Select New Reactive.Unit()).Publish().RefCount()
            _obMouseUp = (From args In Observable.FromEventPattern(Of MouseEventArgs)(Me, "MouseUp") Where args.EventArgs.Button = MouseButtons.Left Select New Reactive.Unit()).Publish().RefCount()
        End Sub

        ''' <summary>
        ''' Claims design-mode background support, although the override below draws nothing.
        ''' </summary>
        Protected Overrides Function CanDrawBackgroundDesignMode() As Boolean
            Return True
        End Function

        Protected Overrides Sub DrawBackgroundDesignMode(g As System.Drawing.Graphics, rect As System.Drawing.RectangleF)
        End Sub
    End Class
End Namespace
