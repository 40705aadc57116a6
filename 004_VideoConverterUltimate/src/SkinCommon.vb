''' <summary>
''' Colours shared by the skins.
''' </summary>
Public Module SkinCommon

    Public ReadOnly Property DefaultFontColor As Color
        Get
            Return SystemColors.ControlText
        End Get
    End Property

End Module
