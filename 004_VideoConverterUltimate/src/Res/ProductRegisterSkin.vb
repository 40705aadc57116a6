Namespace Res

    ''' <summary>
    ''' Skin images of the register dialog. The images are not shipped, so each is a blank
    ''' placeholder.
    ''' </summary>
    Public Module ProductRegisterSkin
        Public ReadOnly Property btnCommon As Image = New Bitmap(1, 1)
        Public ReadOnly Property inputTxt As Image = New Bitmap(1, 1)
    End Module

End Namespace
