''' <summary>
''' Switches that change how commands behave.
''' </summary>
Public NotInheritable Class FunctionArgumentHelper

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Whether a removal asks the user to confirm it first.
    ''' </summary>
    Public Shared Property LetItSlide As Boolean = True

End Class
