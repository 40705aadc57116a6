''' <summary>
''' Colours of the current skin.
''' </summary>
Public NotInheritable Class SkinsManager

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Background of the player: black, as the player window's designer has it.
    ''' </summary>
    Public Shared Property BackColor1 As Color = Color.Black

End Class
