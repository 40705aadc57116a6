''' <summary>
''' Icons of the skin, found in the program's resources under a name made of folder, size, icon
''' and state.
''' </summary>
Public NotInheritable Class ICONS

    Public Enum ImageStates
        DefaultAlt
        HighlightedAlt
    End Enum

    Public Enum IconSize
        Vertical
    End Enum

    Public Const UniversalFolder As String = "Universal"

    Public Const Volume24 As String = "Volume24"

    Public Const Volume24_off As String = "Volume24_off"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The resource name of an icon, e.g. "Universal_Vertical_Volume24_DefaultAlt".
    ''' </summary>
    Public Shared Function GetImg(state As ImageStates, folder As String, size As IconSize, name As String) As String
        Return String.Join("_", folder, size.ToString(), name, state.ToString())
    End Function

    ''' <summary>
    ''' The image stored under that resource name, or Nothing when the resources lack it.
    ''' </summary>
    Public Shared Function LoadFromResource(name As String) As Image
        Return TryCast(My.Resources.ResourceManager.GetObject(name, My.Resources.Culture), Image)
    End Function

End Class
