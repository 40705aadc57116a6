' Holds shared UI images in one place: a settable shadow image, an image table, and a window icon
' loaded on demand from a Resources\Images folder under the application's startup directory.
Imports System.IO

Namespace ResourcesDLL
Public Class ResMgr
    Private Shared pic As Icon = Nothing
    Private Shared _imagePath As String = Path.Combine(Application.StartupPath, "Resources\Images\")
    Private Shared _table As Images = New ResTableNormal
    Private Shared _form_shadow As Image
    Public Shared Property form_shadow As Image
        Get
            Return _form_shadow
        End Get
        Set(ByVal value As Image)
            _form_shadow = value
        End Set
    End Property
    Public Shared ReadOnly Property Table As Images
        Get
            Return _table
        End Get
    End Property
    Public Shared Function GetImage(filename As String) As Image
        filename = _imagePath & filename.TrimEnd
        ' A missing file returns Nothing rather than throwing.
        If filename = "" OrElse IO.File.Exists(filename.Trim) = False Then Return Nothing
        Return Drawing.Image.FromFile(filename)
    End Function
    Public Shared Property Icon As Icon
        Get
            ' The icon is read from disk only on first access; while the file is absent, pic stays
            ' Nothing and each later access checks again.
            If pic Is Nothing AndAlso IO.File.Exists(_imagePath & "SysMenuICON.ico") Then
                pic = System.Drawing.Icon.ExtractAssociatedIcon(_imagePath & "SysMenuICON.ico")
            End If
            Return pic
        End Get
        Set(ByVal value As Icon)
            pic = value
        End Set
    End Property
End Class
End Namespace
