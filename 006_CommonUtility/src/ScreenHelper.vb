' Converts points and rectangles between screen coordinates and coordinates relative to the
' top-left corner of the rectangle spanning every monitor. It also finds screens by control or by
' device name. GetAllScreenBounds computes the spanning rectangle and keeps it in module fields,
' and every conversion reads it from there.
Imports System.Drawing
Imports System.Windows.Forms

Public Module ScreenHelper

    Private cachedScreenCount As Int32 = 0
    Private allScreenBounds As Rectangle = Rectangle.Empty

    ' 将一个点从屏幕坐标转换到全部屏幕客户区坐标  
    Public Function AllScreenToClient(pt As Point) As Point
        Dim bounds As Rectangle = GetAllScreenBounds()
        ' Point is a structure passed by value, so only the local copy moves: with bounds starting
        ' at (-1920, 0), a point at (-1920, 100) becomes (0, 100).
        pt.Offset(-bounds.Left, -bounds.Top)
        Return pt
    End Function

    ' 将一个矩形从屏幕坐标转换到全部屏幕客户区坐标  
    Public Function AllScreenToClient(rect As Rectangle) As Rectangle
        Dim bounds As Rectangle = ScreenHelper.GetAllScreenBounds()
        rect.Offset(-bounds.Left, -bounds.Top)
        Return rect
    End Function

    ' 将一个点从全部屏幕客户区坐标转换到屏幕坐标  
    Public Function ClientToAllScreen(pt As Point) As Point
        Dim bounds As Rectangle = GetAllScreenBounds()
        pt.Offset(bounds.Left, bounds.Top)
        Return pt
    End Function

    ' 将一个矩形从全部屏幕客户区坐标转换到屏幕坐标  
    Public Function ClientToAllScreen(rect As Rectangle) As Rectangle
        Dim bounds As Rectangle = GetAllScreenBounds()
        rect.Offset(bounds.Left, bounds.Top)
        Return rect
    End Function

    ' 获取屏幕边界  
    Public Function GetAllScreenBounds() As Rectangle
        ' The cached union is reused only when the screen count equals cachedScreenCount and a union
        ' has already been stored.
        If cachedScreenCount = Screen.AllScreens.Length AndAlso allScreenBounds <> Rectangle.Empty Then
            Return allScreenBounds
        Else
            ' Starting from the empty rectangle at the origin means (0, 0) always lies inside the
            ' result.
            Dim rect As Rectangle = Rectangle.Empty
            For Each scr As Screen In Screen.AllScreens
                ' Moving the left edge recomputes the width from the saved right edge, so the
                ' right side stays put; the top edge is handled the same way.
                If scr.Bounds.Left < rect.Left Then
                    Dim right = rect.Right
                    rect.X = scr.Bounds.Left
                    rect.Width = right - rect.X
                End If
                If scr.Bounds.Top < rect.Top Then
                    Dim bottom = rect.Bottom
                    rect.Y = scr.Bounds.Top
                    rect.Height = bottom - rect.Y
                End If
                ' For example, monitors (-1920,0,1920,1080) then (0,0,2560,1440) give
                ' (-1920,0,1920,1080) after the first pass and (-1920,0,4480,1440) after the
                ' second.
                If rect.Right < scr.Bounds.Right Then
                    rect.Width = scr.Bounds.Right - rect.Left
                End If
                If rect.Bottom < scr.Bounds.Bottom Then
                    rect.Height = scr.Bounds.Bottom - rect.Top
                End If
            Next
            allScreenBounds = rect
            Return allScreenBounds
        End If
    End Function

    ' 获取控件所在的屏幕边界，并包含在屏幕内部  
    Public Function GetControlInsideScreenBounds(ctrl As Control, client As Boolean) As Rectangle
        Dim scr As Screen
        ' When there is no control, or its handle has not been created, the primary screen is
        ' used.
        scr = If((ctrl IsNot Nothing AndAlso ctrl.IsHandleCreated), Screen.FromControl(ctrl), Screen.PrimaryScreen)
        Dim bounds As Rectangle = scr.Bounds
        If client = False Then
            Return bounds
        Else
            Return ScreenHelper.AllScreenToClient(bounds)
        End If
    End Function

    Public Function GetScreenByDeviceName(deviceName As String) As Screen
        If Not String.IsNullOrEmpty(deviceName) Then
            Dim screens As Screen() = Screen.AllScreens
            For i As Integer = 0 To screens.Length - 1
                Dim sc As Screen = screens(i)
                ' Returns the first exact match; a null or empty name, or no match at all, gives
                ' Nothing.
                If sc.DeviceName = deviceName Then
                    Return sc
                End If
            Next
        End If
        Return Nothing
    End Function

End Module
