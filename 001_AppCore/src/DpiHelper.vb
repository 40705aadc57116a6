''' <summary>
''' Measures the primary screen's DPI once, in the shared constructor, and scales pixel measurements
''' designed at 96 DPI to match it. The constructor first marks the process DPI-aware and then reads
''' the screen DC's logical pixels per inch, so ScaleX and ScaleY become DPI/96 (120 DPI gives
''' 1.25). Every GetScaled overload returns its input unchanged unless Scaled is true. The integer
''' overloads truncate toward zero, so 7 at 1.25 becomes 8, not 9, while the Single overloads keep
''' the fraction. All state is shared and is set only during type initialization.
''' </summary>
Public Class DpiHelper

#Region "Private"

    Private Shared LogPixelsX As Single
    Private Shared LogPixelsY As Single
    ''' <summary>
    ''' Guards SetDpiAware so the native call is made only once, even when callers invoke it again
    ''' after the shared constructor has run.
    ''' </summary>
    Private Shared awareSet As Boolean = False

#End Region

#Region "Public"

    ''' <summary>
    ''' Compares the factors against 1 rather than reading Scaled, so a screen below 96 DPI reports
    ''' true here while Scaled stays false.
    ''' </summary>
    Public Shared ReadOnly Property NeedDpiAdjust As Boolean
        Get
            Return ScaleX <> 1 OrElse ScaleY <> 1
        End Get
    End Property

    Private Shared _scaled As Boolean
    Public Shared Property Scaled As Boolean
        Get
            Return _scaled
        End Get
        Private Set(value As Boolean)
            _scaled = value
        End Set
    End Property

    Private Shared Property ScaleX As Single
    Private Shared Property ScaleY As Single

#End Region

    ''' <summary>
    ''' These defaults describe a standard 96 DPI screen and stay in effect if LoadInfo cannot get a
    ''' DC. Awareness is set before LoadInfo because a DPI-unaware process is shown a virtualized 96
    ''' DPI, which would leave both factors at 1.
    ''' </summary>
    Shared Sub New()
        LogPixelsX = 96
        LogPixelsY = 96
        ScaleX = 1
        ScaleY = 1

        SetDpiAware()
        LoadInfo()
    End Sub

#Region "Public Interface"

    Public Shared Function GetScaledPadding(val As Padding) As Padding
        If Not Scaled Then Return val

        Return New Padding(CInt(Math.Truncate(val.Left * ScaleX)), CInt(Math.Truncate(val.Top * ScaleY)), CInt(Math.Truncate(val.Right * ScaleX)), CInt(Math.Truncate(val.Bottom * ScaleY)))
    End Function

    Public Shared Function GetScaledPadding(left As Integer, top As Integer, right As Integer, bottom As Integer) As Padding
        If Not Scaled Then Return New Padding(left, top, right, bottom)

        Return New Padding(CInt(Math.Truncate(left * ScaleX)), CInt(Math.Truncate(top * ScaleY)), CInt(Math.Truncate(right * ScaleX)), CInt(Math.Truncate(bottom * ScaleY)))
    End Function

    Public Shared Function GetScaledPoint(pt As Point) As Point
        If Not Scaled Then Return pt

        Return New Point(CInt(Math.Truncate(pt.X * ScaleX)), CInt(Math.Truncate(pt.Y * ScaleY)))
    End Function

    Public Shared Function GetScaledPoint(x As Integer, y As Integer) As Point
        If Not Scaled Then Return New Point(x, y)

        Return New Point(CInt(Math.Truncate(x * ScaleX)), CInt(Math.Truncate(y * ScaleY)))
    End Function

    Public Shared Function GetScaledSize(val As Size) As Size
        If Not Scaled Then Return val

        Return New Size(CInt(Math.Truncate(val.Width * ScaleX)), CInt(Math.Truncate(val.Height * ScaleY)))
    End Function

    Public Shared Function GetScaledSize(width As Integer, height As Integer) As Size
        If Not Scaled Then Return New Size(width, height)

        Return New Size(CInt(Math.Truncate(width * ScaleX)), CInt(Math.Truncate(height * ScaleY)))
    End Function

    Public Shared Function GetScaledSizeF(val As SizeF) As SizeF
        If Not Scaled Then Return val

        Return New SizeF(val.Width * ScaleX, val.Height * ScaleY)
    End Function

    Public Shared Function GetScaledSizeF(width As Single, height As Single) As SizeF
        If Not Scaled Then Return New SizeF(width, height)

        Return New SizeF(width * ScaleX, height * ScaleY)
    End Function

    ''' <summary>
    ''' Picks one factor by axis, and any value other than ScaleXY.X uses the vertical factor. At
    ''' 144 DPI, 10 on X gives Truncate(15.0) = 15.
    ''' </summary>
    Public Shared Function GetScaledValue(val As Integer, scaleAxis As ScaleXY) As Integer
        If Not Scaled Then Return val

        If scaleAxis = ScaleXY.X Then
            Return CInt(Math.Truncate(val * ScaleX))
        Else
            Return CInt(Math.Truncate(val * ScaleY))
        End If
    End Function

    Public Shared Function GetScaledValue(val As Single, scaleAxis As ScaleXY) As Single
        If Not Scaled Then Return val

        If scaleAxis = ScaleXY.X Then
            Return val * ScaleX
        Else
            Return val * ScaleY
        End If
    End Function

#End Region

    ''' <summary>
    ''' Queries the whole-screen DC (window IntPtr.Zero) and always releases it in Finally. Scaled
    ''' is set only when the horizontal DPI exceeds 96; the vertical value changes ScaleY but not
    ''' that flag.
    ''' </summary>
    Private Shared Sub LoadInfo()
        Dim dc = DisplayInterop.DisplayNative.GetDC(IntPtr.Zero)
        If dc = IntPtr.Zero Then Return
        Try
            LogPixelsX = DisplayInterop.DisplayNative.GetDeviceCaps(dc, 88)
            LogPixelsY = DisplayInterop.DisplayNative.GetDeviceCaps(dc, 90)

            ScaleX = LogPixelsX / 96
            ScaleY = LogPixelsY / 96

            Scaled = LogPixelsX > 96
        Finally
            DisplayInterop.DisplayNative.ReleaseDC(IntPtr.Zero, dc)
        End Try
    End Sub

    Public Shared Sub SetDpiAware()
        If awareSet Then Return
        If Environment.OSVersion.Version.Major >= 6 Then DisplayInterop.DisplayNative.SetProcessDPIAware()
        awareSet = True
    End Sub

End Class
