' A flow panel that holds image watermark controls and draws its own background and border.
' Controls come in singly through AddControl, which runs on the panel's UI thread, or in a batch
' through AddRangeControl. Either way, each control that is added gets
' ImageWatermarkList.MyButton_BackgroundImageChanged attached to its BackgroundImageChanged event.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace ListWatermarkStyle
    Public Class ImageFlowLayoutPanel
        Inherits FlowLayoutPanel

        Public Event ControlToAdd As EventHandler(Of ControlToAddEventArgs)

        Public Property BorderColor As Color = SystemColors.ScrollBar

        ''' <summary>
        ''' Any value other than None makes OnPaintBackground draw the border. Right and Bottom only
        ''' decide whether those edges sit on the last pixel or one pixel inside it.
        ''' </summary>
        Public Property BorderSides As AnchorStyles = AnchorStyles.Left _
                Or
                AnchorStyles.Top

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Return MyBase.CreateParams
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return True
            End Get
        End Property

        Public Sub AddControl(ByVal control As Control)
            ' Me.Height is read on the calling thread and passed to the delegate. Invoke then runs
            ' the delegate synchronously on the panel's UI thread, so the caller waits until the
            ' add has finished.
            Me.Invoke(New Action(Of Integer, Control)(Sub(height, c)
                                                          ' The control is added only while the panel is
                                                          ' shorter than
                                                          ' ImageWatermarkList.ImageWatermarkListHeight.
                                                          ' Otherwise it is dropped without any message.
                                                          If height < ImageWatermarkList.ImageWatermarkListHeight Then
                                                              AddHandler c.BackgroundImageChanged,
                                                              AddressOf ImageWatermarkList.MyButton_BackgroundImageChanged
                                                              Me.Controls.Add(c)
                                                          End If
                                                      End Sub), Me.Height, control)
        End Sub

        Public Sub AddRangeControl(ByVal controls As IEnumerable(Of Control))
            Control.CheckForIllegalCrossThreadCalls = False
            ' Counting enumerates the sequence once before the loop enumerates it again. With
            ' eight or more controls, the message is shown and none of them are added.
            If controls.Count > 7 Then
                MessageBox.Show(AppResource.GetString("ImageWatermark_Count_Large"))
                Exit Sub
            End If
            For Each control As Control In controls
                Me.Controls.Add(control)
                AddHandler control.BackgroundImageChanged,
                AddressOf ImageWatermarkList.MyButton_BackgroundImageChanged
            Next
        End Sub

        ''' <summary>
        ''' Paint Event Handler - OnPaintBackground
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)

            ' Add color
            Using backBrush As New SolidBrush(Me.BackColor)
                e.Graphics.FillRectangle(backBrush, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using

            ' check if any border is required
            If Me.BorderSides <> AnchorStyles.None Then
                ' For example, with Width 200, a Right flag gives rectangle width 199, so
                ' DrawRectangle puts the right edge on the last column, x=199. Without Right, the
                ' width is 198 and the edge lands at x=198. Bottom affects the height the same
                ' way.
                Dim rectBorder As Rectangle = New Rectangle(0,
                                                            0,
                                                            Me.Width -
                                                            If _
                                                                (
                                                                 (Me.BorderSides And AnchorStyles.Right) =
                                                                 AnchorStyles.Right,
                                                                 1,
                                                                 2),
                                                            Me.Height -
                                                            If _
                                                                (
                                                                 (Me.BorderSides And AnchorStyles.Bottom) =
                                                                 AnchorStyles.Bottom,
                                                                 1,
                                                                 2))
                Using borderPen As New Pen(Me.BorderColor)
                    e.Graphics.DrawRectangle(borderPen, rectBorder)
                End Using
            End If
        End Sub

    End Class

End Namespace
