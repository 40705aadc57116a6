''' <summary>
''' Form drawn entirely from a caller-supplied bitmap through a layered window with per-pixel alpha.
''' The window is created with the layered and transparent extended styles. UpdateLayeredWindow
''' copies the bitmap into a memory DC, passes it to the native call, and releases the GDI objects
''' afterwards.
''' </summary>
Public Class FormSkinLayered
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            If Not Me.DesignMode Then
                ' WS_EX_LAYERED Or WS_EX_TRANSPARENT
                cp.ExStyle = cp.ExStyle Or &H80020
            End If
            Return cp
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub UpdateLayeredWindow(bitmap As Bitmap)
        If bitmap Is Nothing Then
            Return
        End If

        Dim oldBitmap As IntPtr = IntPtr.Zero

        Dim screenDC As IntPtr = SkinBase.Win32.GetDC(IntPtr.Zero)
        Dim hBitmap As IntPtr = IntPtr.Zero
        Dim memDC As IntPtr = SkinBase.Win32.CreateCompatibleDC(screenDC)

        Try
            ' The form's Left and Top are passed as the window's screen position, and zero as the
            ' origin within the memory DC.
            Dim ptSrc As New SkinBase.Win32.Point(Me.Left, Me.Top)
            Dim szDst As New SkinBase.Win32.Size(Me.Width, Me.Height)
            Dim blend As New SkinBase.Win32.BLENDFUNCTION()
            Dim zero As New SkinBase.Win32.Point(0, 0)
            hBitmap = bitmap.GetHbitmap(Color.FromArgb(0))
            ' The previous object is kept so it can be selected back into the DC before the
            ' HBITMAP is deleted in Finally.
            oldBitmap = SkinBase.Win32.SelectObject(memDC, hBitmap)

            ' Constant alpha 255 combined with AC_SRC_ALPHA leaves transparency to each pixel's
            ' own alpha value.
            blend.BlendOp = SkinBase.Win32.AC_SRC_OVER
            blend.SourceConstantAlpha = 255
            blend.AlphaFormat = SkinBase.Win32.AC_SRC_ALPHA
            blend.BlendFlags = 0

            SkinBase.Win32.UpdateLayeredWindow(Me.Handle, screenDC, ptSrc, szDst, memDC, zero, 0, blend, SkinBase.Win32.ULW_ALPHA)
        Finally
            If hBitmap <> IntPtr.Zero Then
                SkinBase.Win32.SelectObject(memDC, oldBitmap)
                SkinBase.Win32.DeleteObject(hBitmap)
            End If

            SkinBase.Win32.ReleaseDC(IntPtr.Zero, screenDC)
            SkinBase.Win32.DeleteDC(memDC)
        End Try
    End Sub

    ''' <summary>
    ''' Adds WS_EX_TRANSPARENT to the current extended style so mouse input passes through the
    ''' window. Reading Handle creates the window if it does not exist yet.
    ''' </summary>
    Protected Sub SetTransparent()
        Dim extendedStyle As Integer = SkinBase.Win32.GetWindowLong(Me.Handle, SkinBase.Win32.GWL_EXSTYLE)
        ' WS_EX_TRANSPARENT
        SkinBase.Win32.SetWindowLong(Me.Handle, SkinBase.Win32.GWL_EXSTYLE, extendedStyle Or &H20)
    End Sub
End Class
