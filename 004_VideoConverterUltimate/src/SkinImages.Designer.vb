Option Strict Off
Option Explicit On

Friend Module SkinImages

    Private Sub ConvertTabPage()

    End Sub
     
#Region "Convert Tab Page"

    Public Property imgMergeOn As Image
    Public Property imgMergeOff As Image

#End Region

#Region "Convert Item"

    Public Property ConvertItem_Bkg As Bitmap
    Public Property imgGon As Image
    Public Property imgGoh As Image

    Public Property imgFormat As Image
    Public Property imgResolution As Image
    Public Property imgDuration As Image
    Public Property imgFileSize As Image
    Public Property imgAudio As Image
    Public Property imgSubtitle As Image
    Public Property imgTrim As Image
    Public Property imgTrimh As Image
    Public Property imgCrop As Image
    Public Property imgEffect As Image

    Public Property ProgressBackImage As Image
    Public Property imgprogressBarFor As Image

    Public Property ConvertSuccess As Image
    Public Property ConvertFailed As Image

    Public Property imgMusic As Image

#End Region

    Public Structure RElement
        Public left As Integer
        Public Top As Integer
        Public Width As Integer
        Public Height As Integer
    End Structure

    Private Sub ConvertItem()


    End Sub

    Public Sub Refresh()

    End Sub

    Private Function GetImage(ByVal n As Object, Optional ByVal Ext As String = ".png") As Image
        Return Nothing
    End Function

End Module
