Namespace SkinBase
    ''' <summary>
    ''' Closes its popup when a mouse button goes down outside it, and removes itself from the
    ''' application once the popup is disposed. Messages are never swallowed.
    ''' </summary>
    Public Class PopupWindowHelperMessageFilter
        Implements IMessageFilter

        Private ReadOnly popup As FormSkinNoActiveShadow

        Public Sub New(popup As FormSkinNoActiveShadow)
            Me.popup = popup
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                ' WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN and their non-client forms
                Case &H201, &H204, &H207, &HA1, &HA4, &HA7
                    If popup.Visible AndAlso Not popup.Bounds.Contains(Control.MousePosition) Then popup.Close()
                    ' A close that DisableUserClose cancels keeps the popup and this filter.
                    If popup.IsDisposed Then Application.RemoveMessageFilter(Me)
            End Select
            Return False
        End Function
    End Class
End Namespace
