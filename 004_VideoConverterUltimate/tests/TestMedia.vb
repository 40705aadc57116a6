Imports System.Globalization
Imports System.Reflection
Imports Apowersoft.Media.FFMpeg
Imports ProfileManager

''' <summary>
''' The tests' media: a folder of their own, whose "out" holds the converted files until Dispose,
''' clips and frames made with ffmpeg, ffprobe queries and the tasks that convert them.
''' </summary>
Public MustInherit Class TestMedia
    Implements IDisposable

    Public ReadOnly Folder As String
    Private ReadOnly _savedOutput As String = AppSettings.OutputDirectory_Convert

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), Me.GetType().Name & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "out"))
        AppSettings.OutputDirectory_Convert = Path.Combine(Folder, "out")
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        AppSettings.OutputDirectory_Convert = _savedOutput
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function Run(program As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    ''' <summary>
    ''' A test picture of the given length, size and frame rate, with a sine sound unless silent;
    ''' options are further output options, such as a filter or the quality.
    ''' </summary>
    Public Function Clip(name As String, seconds As Double, Optional size As String = "320x240", Optional rate As Integer = 25, Optional sound As Boolean = True, Optional options As String = "") As String
        Dim file = Path.Combine(Folder, name)
        Run("ffmpeg", String.Format(CultureInfo.InvariantCulture, "-v error -y -f lavfi -i testsrc=size={0}:rate={1}:duration={2}{3} -c:v mpeg4 {4} ""{5}""",
                                    size, rate, seconds, If(sound, String.Format(CultureInfo.InvariantCulture, " -f lavfi -i sine=duration={0} -c:a aac", seconds), ""), options, file))
        Return file
    End Function

    ''' <summary>The frame of file at the given second.</summary>
    Public Function Frame(file As String, seconds As Double) As Bitmap
        Dim png = Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".png")
        Run("ffmpeg", String.Format(CultureInfo.InvariantCulture, "-v error -y -ss {0} -i ""{1}"" -frames:v 1 ""{2}""", seconds, file, png))
        Using image = Drawing.Image.FromFile(png)
            Return New Bitmap(image)
        End Using
    End Function

    ''' <summary>The values of the ffprobe entries of file, one a line.</summary>
    Public Shared Function Probe(file As String, entries As String) As String()
        Return Run("ffprobe", "-v error -show_entries " & entries & " -of default=nw=1:nk=1 """ & file & """").Trim().Split(ChrW(10))
    End Function

    ''' <summary>The profile of that name in the program's profile list.</summary>
    Public Shared Function LoadProfile(name As String) As Profile
        Using reader As New StringReader(Documents.profile)
            Dim profiles = CType(New Xml.Serialization.XmlSerializer(GetType(XmlProfiles)).Deserialize(reader), XmlProfiles)
            Return profiles.Profiles.First(Function(p) p.Name = name)
        End Using
    End Function

    ''' <summary>A convert page whose list has been loaded, as showing it does.</summary>
    Public Shared Function NewPage() As ConvertTabPage
        Dim page As New ConvertTabPage With {.ConvertStatusBar = New ConvertStatusBar, .Size = New Size(1200, 600)}
        page.CreateControl()
        Return page
    End Function

    ''' <summary>The task of file as the convert page lists it, with the profile of that name.</summary>
    Public Shared Function ListedTask(file As String, profileName As String) As TaskItem
        Return ListedRow(file, profileName).TaskItem
    End Function

    ''' <summary>The row of file on the convert page, its task with the profile of that name.</summary>
    Public Shared Function ListedRow(file As String, profileName As String) As ConvertItem
        Dim page = NewPage()
        page.AddFiles({file})
        Dim row = page.lv_source.ItemsList.Single()
        row.TaskItem.OutProfile = LoadProfile(profileName)
        Return row
    End Function

    ''' <summary>Handles the program's messages until done gives True or the time (ms) passes.</summary>
    Public Shared Function PumpUntil(done As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Return Threading.SpinWait.SpinUntil(Function()
                                                Application.DoEvents()
                                                Return done()
                                            End Function, milliseconds)
    End Function

    ''' <summary>
    ''' The task of file as the convert list has it, converting with profile. Without a row it needs
    ''' no thumbnail, whose worker would report back to a message loop that no test runs.
    ''' </summary>
    Public Shared Function NewTask(file As String, profile As Profile) As TaskItem
        Dim item As New TaskItem(file) With {.OutProfile = profile, .NeedThumbnail = False}
        item.SetTask(New ConvertTask(file))
        Return item
    End Function

    ''' <summary>Runs a control's protected On... method, as a click, key or mouse on it does.</summary>
    Public Shared Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Clicks control the way a mouse click does, for controls without PerformClick.</summary>
    Public Shared Sub Click(control As Control)
        Raise(control, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

End Class

''' <summary>
''' Answers modal dialogs for the tests.
''' </summary>
Friend Module Dialogs

    ''' <summary>
    ''' Runs answer on the first visible dialog of type T once one shows, inside the modal loop of
    ''' the call that opens it. Disposing the returned timer stops the wait.
    ''' </summary>
    Friend Function WhenShown(Of T As Form)(ByVal answer As Action(Of T)) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   answer(dialog)
                               End Sub
        timer.Start()
        Return timer
    End Function

End Module
