Namespace Language

    ''' <summary>
    ''' Texts of the edit window, each looked up in the program's resources under its own name.
    ''' </summary>
    Public NotInheritable Class R

        ''' <summary>
        ''' A private constructor means R is never instantiated; every text is read through its
        ''' shared properties.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each property passes NameOf of itself as the resource key, so the key is exactly the
        ''' property's name, here "Brightness". Renaming a property changes the key it looks up.
        ''' Nothing is cached here, so every read calls AppResource.GetString again.
        ''' </summary>
        Public Shared ReadOnly Property Brightness As String
            Get
                Return AppResource.GetString(NameOf(Brightness))
            End Get
        End Property

        Public Shared ReadOnly Property Contrast As String
            Get
                Return AppResource.GetString(NameOf(Contrast))
            End Get
        End Property

        Public Shared ReadOnly Property Crop As String
            Get
                Return AppResource.GetString(NameOf(Crop))
            End Get
        End Property

        Public Shared ReadOnly Property EncodeRotate As String
            Get
                Return AppResource.GetString(NameOf(EncodeRotate))
            End Get
        End Property

        Public Shared ReadOnly Property NameAlreadyExists As String
            Get
                Return AppResource.GetString(NameOf(NameAlreadyExists))
            End Get
        End Property

        Public Shared ReadOnly Property Position As String
            Get
                Return AppResource.GetString(NameOf(Position))
            End Get
        End Property

        Public Shared ReadOnly Property RemoveWatermarkTips As String
            Get
                Return AppResource.GetString(NameOf(RemoveWatermarkTips))
            End Get
        End Property

        Public Shared ReadOnly Property Saturation As String
            Get
                Return AppResource.GetString(NameOf(Saturation))
            End Get
        End Property

        ''' <summary>
        ''' NameOf(Size) gives the plain name "Size", the key this property looks up, even though
        ''' System.Drawing also has a type of that name.
        ''' </summary>
        Public Shared ReadOnly Property Size As String
            Get
                Return AppResource.GetString(NameOf(Size))
            End Get
        End Property

        Public Shared ReadOnly Property Speed As String
            Get
                Return AppResource.GetString(NameOf(Speed))
            End Get
        End Property

        Public Shared ReadOnly Property Subtitle As String
            Get
                Return AppResource.GetString(NameOf(Subtitle))
            End Get
        End Property

        Public Shared ReadOnly Property Transparency As String
            Get
                Return AppResource.GetString(NameOf(Transparency))
            End Get
        End Property

        Public Shared ReadOnly Property Volume As String
            Get
                Return AppResource.GetString(NameOf(Volume))
            End Get
        End Property

        ''' <summary>
        ''' The key is "WaterMark", spelled as this property is declared. It is a separate entry
        ''' from "WatermarkName" below, and the two resolve to different texts.
        ''' </summary>
        Public Shared ReadOnly Property WaterMark As String
            Get
                Return AppResource.GetString(NameOf(WaterMark))
            End Get
        End Property

        Public Shared ReadOnly Property WatermarkName As String
            Get
                Return AppResource.GetString(NameOf(WatermarkName))
            End Get
        End Property

    End Class

End Namespace
