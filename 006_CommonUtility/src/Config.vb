' Works out the folders and settings files the library uses, creating each folder on demand when
' its property is read, so callers can write into a returned path at once. Per-user paths hang off
' UserAppDataPath. The shared constructor reads UserAppDataPath first to fix the locations of the
' .ini settings file and the .lang language file, which GetConfig, SetConfig and the language
' methods then hand to the INI helper. All members are shared, so no instance is needed.
Imports System.IO
Imports System.Reflection
Imports CommonUtility.Utils


Public Class Config

    Public Const SERVER_API_URL As String = "https://support.velrorix.example/api/client"

    ''' <summary>
    ''' GetExecutingAssembly is the assembly holding this code, so the name is this library's, not
    ''' the host program's; TempDir, UserCommProgramDataPath and the log file name depend on it.
    ''' </summary>
    Public Shared ReadOnly Property AssemblyName As String
        Get
            Return Assembly.GetExecutingAssembly.GetName.Name
        End Get
    End Property

    ''' <summary>
    ''' Set by the shared constructor; assigning it redirects every GetConfig and SetConfig call
    ''' that takes no file argument.
    ''' </summary>
    Public Shared Property CommUtilitiesConfigFile As String
    Public Shared ReadOnly Property ProgramFilesDir As String
        Get
            Try
                Dim di_PF As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
                ' On a 64-bit system the 32-bit Program Files folder is used instead of the native
                ' one.
                If Is64BitOperatingSystem() Then
                    di_PF = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
                End If
                Return Path.Combine(di_PF, "Velrorix")


            Catch ex As Exception
                ' Any failure above falls back to the parent of the startup folder, e.g.
                ' C:\App\bin gives C:\App.
                Return New DirectoryInfo(Application.StartupPath).Parent.FullName
            End Try

        End Get
    End Property

    Public Shared ReadOnly Property MyDocuments As String
        Get
            Dim documentsDir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            If Not Directory.Exists(documentsDir) Then
                Directory.CreateDirectory(documentsDir)
            End If

            Return documentsDir
        End Get
    End Property

    Public Shared ReadOnly Property TempDir As String
        Get
            Dim ret As String = Path.Combine(Path.GetTempPath(), AssemblyName)
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            ' The trailing separator lets callers append a file name by plain concatenation.
            Return ret & Path.DirectorySeparatorChar
        End Get
    End Property

    Public Shared ReadOnly Property UserAppDataDir As String
        Get
            Dim ret As String = Path.Combine(UserAppDataPath, "data")
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property UserAppDataPath As String
        Get
            Dim di_AD As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' When the shell folder comes back empty, the APPDATA environment variable is tried
            ' instead.
            If String.IsNullOrEmpty(di_AD) Then
                di_AD = Environment.GetEnvironmentVariable("APPDATA")
            End If

            ' Yields AppData\CompanyName\ProductName from the Windows Forms application's company
            ' and product names.
            Dim ret As String = Path.Combine(Path.Combine(di_AD, Application.CompanyName), Application.ProductName)
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property UserAppLogDir As String
        Get
            Dim ret As String = Path.Combine(UserAppDataPath, "log")
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property UserCommProgramDataPath As String
        Get
            ' Unlike UserProgramDataPath, the leaf folder here is named after the assembly, not
            ' the product.
            Dim ret As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Velrorix"), AssemblyName)
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property UserLocalAppDataPath As String
        Get
            Dim ret As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Application.CompanyName), Application.ProductName)
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            Return ret
        End Get
    End Property

    Public Shared ReadOnly Property UserProgramDataPath As String
        Get
            Dim baseDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Velrorix")
            If Not Directory.Exists(baseDir) Then Directory.CreateDirectory(baseDir)

            ' GetFileName takes the last segment of UserAppDataPath, the product name, so this
            ' mirrors the per-user folder under the machine-wide data folder; reading it also
            ' creates the per-user folder.
            Dim folderName As String = Path.GetFileName(Config.UserAppDataPath)
            Dim ret As String = Path.Combine(baseDir, folderName)
            If Not Directory.Exists(ret) Then Directory.CreateDirectory(ret)

            Return ret
        End Get
    End Property

    Public Shared Property CommUtilitiesLanguageConfigFile As String

    Public Shared ReadOnly Property CommUtilitiesLogFile As String
        Get
            ' Reading this creates the log folder as a side effect, so a logger can open the file
            ' directly.
            Return Path.Combine(UserAppLogDir, AssemblyName & ".log")
        End Get
    End Property

    Public Shared ReadOnly Property DefaultUserAgent As String
        Get
            Return "Mozilla/4.0 (compatible; MSIE 7.0; Win32)"
        End Get
    End Property


    ''' <summary>
    ''' One of the keys listed, comma-separated, under ApiKeys in the [YouTube] section of the
    ''' settings file that GetConfig reads; the program carries none. "" when none is set.
    ''' </summary>
    Public Shared ReadOnly Property YouTubeApiKey As String
        Get
            ' Split keeps each segment exactly as written, so "k1, k2" yields " k2" with its
            ' leading space, and an unset value yields a single empty entry.
            Dim aryApi() As String = GetConfig("YouTube", "ApiKeys", "").Split(","c)

            Dim ran As New Random
            ' The upper bound of Next is exclusive, so with three keys ind is 0, 1 or 2; with a
            ' new Random per read, successive reads can return different keys.
            Dim ind As Integer = ran.Next(0, aryApi.Length)
            Return aryApi(ind)
        End Get
    End Property

    ''' <summary>
    ''' Runs before any shared member is first used, so both file paths are set before GetConfig or
    ''' SetConfig needs them; building them also creates the UserAppDataPath folder.
    ''' </summary>
    Shared Sub New()
        CommUtilitiesLanguageConfigFile = UserAppDataPath & "\VelrorixCommUtilities.lang"
        CommUtilitiesConfigFile = UserAppDataPath & "\VelrorixCommUtilities.ini"
    End Sub

    Public Sub New()

    End Sub

    Friend Shared Function GetKnownNameList() As String()
        Return New String() {"", "", "", "", "", "", ""}
    End Function

    Friend Shared Function GetEntryList() As List(Of String)
        Dim entries As New List(Of String)
        entries.Add("")
        entries.Add("")
        Return entries
    End Function

    Public Shared Function GetConfig(setion As String, key As String, value As String) As String
        Return INI.GetINI(setion, key, value, CommUtilitiesConfigFile)
    End Function

    Public Shared Function GetConfig(setion As String, key As String, value As String, file As String) As String
        Return INI.GetINI(setion, key, value, file)
    End Function

    ''' <summary>
    ''' Reads the separate .lang file, not the .ini file, under section CommUtilities, key Language;
    ''' WriteLanguageSetting writes the same entry.
    ''' </summary>
    Friend Shared Function ReadLanguageSetting() As String
        Return INI.GetINI("CommUtilities", "Language", "", CommUtilitiesLanguageConfigFile)
    End Function

    Public Shared Function GetTempDir(subDir As String) As String

        ' If subDir is an absolute path, Path.Combine returns it unchanged, so the folder is then
        ' created outside the temp folder.
        Dim dir As String = Path.Combine(Config.TempDir, subDir)
        If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)

        Return dir
    End Function

    Public Shared Function GetUserAppDataDir(subDir As String) As String
        Dim dir As String = Path.Combine(Config.UserAppDataDir, subDir)
        If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)

        Return dir
    End Function

    Public Shared Sub SetConfig(setion As String, key As String, value As String)
        INI.WriteINI(setion, key, value, CommUtilitiesConfigFile)
    End Sub

    Public Shared Sub SetConfig(setion As String, key As String, value As String, file As String)
        INI.WriteINI(setion, key, value, file)
    End Sub

    Friend Shared Sub WriteLanguageSetting(language As String)
        INI.WriteINI("CommUtilities", "Language", language, CommUtilitiesLanguageConfigFile)
    End Sub

End Class
