Imports System.IO
Imports System.Reactive
Imports System.Reactive.Linq
Imports System.Windows.Forms

Public Class Utils

    Public Shared Function TrimString(src As String, length As Integer) As String
        ' Longer text keeps length characters plus " ...", e.g. ("abcdefgh", 5) gives "abcde ...".
        Return If(src.Length <= length, src, src.Substring(0, length) + " ...")
    End Function

    Public ReadOnly Property PCResolution As String

    Public Shared Function GetOpenFilePaths(Optional filter As String = Nothing, Optional multiSelect As Boolean = True) As IObservable(Of String())
        ' Using disposes the dialog when the subscription completes or is disposed.
        Return Observable.Using( _
            Function() New OpenFileDialog, _
            Function(ofd As OpenFileDialog)
                ofd.Filter = filter
                ofd.Multiselect = multiSelect
                ' Defer opens the dialog only on subscribe; Cancel completes without a value.
                Return Observable.Defer(Function() If(ofd.ShowDialog = DialogResult.OK, Observable.Return(ofd.FileNames), Observable.Empty(Of String())()))
            End Function)
    End Function

    ''' <summary>
    ''' Saves one frame of the task's source as an image with ffmpeg and returns the image file's
    ''' path. pathOrExt is the file to write, or only an extension such as "png" for a new file in
    ''' the temporary folder; a negative milliseconds takes the first frame. If ffmpeg fails, no
    ''' file is written.
    ''' </summary>
    Public Shared Function CaptureScreen(pathOrExt As String, convertTask As Zenvitor.Media.FFMpeg.ConvertTask, milliseconds As Long) As String
        Dim screenFile As String = pathOrExt
        If Not Path.HasExtension(pathOrExt) OrElse Path.GetFileNameWithoutExtension(pathOrExt) = "" Then
            screenFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & "." & pathOrExt.TrimStart("."c))
        End If
        Dim seconds As String = (Math.Max(milliseconds, 0) / 1000.0).ToString(Globalization.CultureInfo.InvariantCulture)
        Dim psi As New ProcessStartInfo("ffmpeg", String.Format("-nostdin -v error -y -ss {0} -i ""{1}"" -frames:v 1 ""{2}""", seconds, convertTask.SourcePath, screenFile)) With {
            .UseShellExecute = False,
            .CreateNoWindow = True
        }
        Using p = Process.Start(psi)
            p.WaitForExit()
        End Using
        Return screenFile
    End Function

    ''' <summary>
    ''' Replaces image, which was loaded from file, by a copy in memory and deletes the file; a file
    ''' that cannot be deleted stays.
    ''' </summary>
    Public Shared Sub TryDelete(ByRef image As Image, file As String)
        Dim copy As New Bitmap(image)
        image.Dispose()
        image = copy
        Try
            IO.File.Delete(file)
        Catch ex As IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    ''' <summary>
    ''' Shrinks image, keeping its aspect ratio, to fit the client area of the main window; an image
    ''' that fits already is returned as it is.
    ''' </summary>
    Public Shared Function ScaleRatioImageToFitWinform(image As Image) As Image
        Dim area As Size = If(Application.OpenForms.Count > 0, Application.OpenForms(0).ClientSize, Screen.PrimaryScreen.WorkingArea.Size)
        Dim ratio As Double = Math.Min(area.Width / image.Width, area.Height / image.Height)
        If ratio >= 1 Then Return image
        Return New Bitmap(image, CInt(image.Width * ratio), CInt(image.Height * ratio))
    End Function

    ''' <summary>
    ''' What an image button draws: its text, image and font, and whether the image is mirrored.
    ''' </summary>
    Public Class StyleData
        Public Property Text As String
        Public Property Image As Image
        Public Property Font As Font
        Public Property MirrorHorizontal As Boolean
        Public Property MirrorVertical As Boolean
    End Class

    ''' <summary>
    ''' Where an image button draws its image and its text, in client coordinates.
    ''' </summary>
    Public Class LayoutData
        Public Property ImageRectangle As RectangleF
        Public Property TextRectangle As RectangleF
    End Class
End Class
