''' <summary>
''' The state images of the progress bar's slider button (GProgressBar): blank placeholders, as the
''' program's files hold no images for them.
''' </summary>
Friend Module Resources_Arrow

    Private ReadOnly blank As New Bitmap(16, 16)

    Friend ReadOnly Property progress_btn_default As Image
        Get
            Return blank
        End Get
    End Property

    Friend ReadOnly Property progress_btn_disabled As Image
        Get
            Return blank
        End Get
    End Property

    Friend ReadOnly Property progress_btn_on As Image
        Get
            Return blank
        End Get
    End Property

    Friend ReadOnly Property progress_btn_down As Image
        Get
            Return blank
        End Get
    End Property

End Module
