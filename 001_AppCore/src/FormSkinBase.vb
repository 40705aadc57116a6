''' <summary>
''' Base form that can refuse user-initiated closing while still letting code close it, and that
''' mirrors its layout right-to-left when the application's Arabic setting is on.
''' </summary>
Public Class FormSkinBase
    Public Event EnableSafeCloseChanged As EventHandler
    Private safeClose As Boolean = True
    Private enableSafeClose As Boolean

    Public Property isRegion As Boolean

    ''' <summary>
    ''' Setting true clears safeClose, so OnFormClosing cancels closes with reason UserClosing. The
    ''' event fires only when the value actually changes.
    ''' </summary>
    Public Property DisableUserClose As Boolean
        Get
            Return enableSafeClose
        End Get
        Set(value As Boolean)
            If enableSafeClose <> value Then
                enableSafeClose = value
                safeClose = Not value

                RaiseEvent EnableSafeCloseChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Protected ReadOnly Property InDesigner As Boolean
        Get
            Return False
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        isRegion = False
        If AppSetInfo.isArabic Then
            Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True
        End If
    End Sub

    ''' <summary>
    ''' Sets safeClose before Close so the check in OnFormClosing lets this close through. The flag
    ''' stays true afterwards.
    ''' </summary>
    Public Sub DoClose()
        safeClose = True
        Me.Close()
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        If Me.DisableUserClose AndAlso e.CloseReason = CloseReason.UserClosing Then e.Cancel = Not safeClose
    End Sub
End Class
