' Gives typed read and write access to one INI file, shared process-wide through the static
' IniFilePath, which callers must set before any Get or Write. Every value is stored as text
' through Utils.INI. Each Get overload falls back to its default when the stored text is empty or
' does not parse, so each Write and Get pair must use matching formats.
Imports System.Drawing
Imports System.Windows.Forms

Public Class IniFile
    Public Shared Property IniFilePath As String

    ''' <summary>
    ''' Stored text is trimmed, so a value made only of whitespace yields defaultValue.
    ''' </summary>
    Public Shared Function [Get](section As String, keyName As String, defaultValue As String) As String
        Dim val = Utils.INI.GetINI(section, keyName, defaultValue, IniFilePath).Trim()
        If Not String.IsNullOrEmpty(val) Then
            Return val
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Text that fails to parse, such as "12a", returns defaultValue.
    ''' </summary>
    Public Shared Function [Get](section As String, keyName As String, defaultValue As Integer) As Integer
        Dim val = 0
        If Integer.TryParse(Utils.INI.GetINI(section, keyName, defaultValue.ToString(), IniFilePath), val) Then
            Return val
        Else
            Return defaultValue
        End If
    End Function

    Public Shared Function [Get](section As String, keyName As String, defaultValue As Single) As Single
        Dim val = 0F
        If Single.TryParse(Utils.INI.GetINI(section, keyName, defaultValue.ToString(), IniFilePath), val) Then
            Return val
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' Matches the "True" written by Boolean.ToString() without regard to case. Any other non-empty
    ''' text, such as "1" or "yes", reads as False.
    ''' </summary>
    Public Shared Function [Get](section As String, keyName As String, defaultValue As Boolean) As Boolean
        Dim val = Utils.INI.GetINI(section, keyName, defaultValue.ToString(), IniFilePath).ToLower().Trim()
        If String.IsNullOrEmpty(val) Then
            Return defaultValue
        Else
            Return val = "true"
        End If
    End Function

    ''' <summary>
    ''' The colour is stored as its ARGB value in signed decimal, as the Color overload of Write
    ''' produces, so opaque red is -65536. Text that is not an integer returns defaultValue.
    ''' </summary>
    Public Shared Function [Get](section As String, keyName As String, defaultValue As Color) As Color
        Dim val = Utils.INI.GetINI(section, keyName, "", IniFilePath).Trim()
        If String.IsNullOrEmpty(val) Then
            Return defaultValue
        Else
            Dim nVal = 0
            If Not Integer.TryParse(val, nVal) Then
                Return defaultValue
            Else
                Return Color.FromArgb(nVal)
            End If
        End If
    End Function

    Public Shared Sub Write(section As String, keyName As String, strValue As String)
        Utils.INI.WriteINI(section, keyName, strValue, IniFilePath)
    End Sub

    Public Shared Sub Write(section As String, keyName As String, boolValue As Boolean)
        Utils.INI.WriteINI(section, keyName, boolValue.ToString(), IniFilePath)
    End Sub

    Public Shared Sub Write(section As String, keyName As String, intValue As Integer)
        Utils.INI.WriteINI(section, keyName, intValue.ToString(), IniFilePath)
    End Sub

    Public Shared Sub Write(section As String, keyName As String, floatValue As Single)
        Utils.INI.WriteINI(section, keyName, floatValue.ToString(), IniFilePath)
    End Sub

    Public Shared Sub Write(section As String, keyName As String, colValue As Color)
        Dim nAgrb = colValue.ToArgb()
        Utils.INI.WriteINI(section, keyName, nAgrb.ToString(), IniFilePath)
    End Sub

End Class
