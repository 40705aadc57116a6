Option Explicit On
Option Strict On
Imports System.IO

Public Module AppConfig
    ''' <summary>
    ''' Fields initialize in this order on first access. CompanyName and ProductName must be set
    ''' before then, because Path.Combine rejects Nothing and the module would then fail to load.
    ''' </summary>
    Private ReadOnly CompanyProductDir As String = Path.Combine(AppSetInfo.CompanyName, AppSetInfo.ProductName)
    Public ReadOnly ProgramDataDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), CompanyProductDir)
    Public ReadOnly tempDirectory As String = Path.Combine(Path.GetTempPath(), CompanyProductDir)
    Private ReadOnly UserDataFileDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\" + AppSetInfo.CompanyName + "\" + AppSetInfo.ProductName
    ''' <summary>
    ''' UserAppDataPath ends in a version folder and is created when read. Taking its parent keeps
    ''' user data shared across versions.
    ''' </summary>
    Public ReadOnly UserAppDataPath As String = Directory.GetParent(Application.UserAppDataPath).FullName
    Public ReadOnly ConfigFile As String
    Public LoadSucess As Boolean = False
    Private _configFilePath As String = ""
    Private _tempFileDir As String
    Private _OutputSysPath As String
    Private _bLoadConfig As Boolean = True
    Private _LastUsedFolder As String

    Public ReadOnly languageDirectory As String = Path.Combine(Application.StartupPath, "Skins\Language")
    Public ReadOnly skinsDirectory As String = Path.Combine(Application.StartupPath, "Skins")


    ''' <summary>
    ''' The setters only store paths. Each folder is created later, when its getter is read.
    ''' </summary>
    ''' <summary>
    ''' Declared so that the fields wait for the first access: without it the runtime may set the
    ''' module up as soon as a method that reads it is compiled, before the names are set.
    ''' </summary>
    Sub New()
    End Sub

    Sub Initilize()
        Try
            '检测临时文件目录
            TempFileDir = UserDataFileDir + "\temp"
            OutputSysPath = UserDataFileDir + "\SystemLog"
            '用户文档文件存储目录
            OutputSysPath = UserDataFileDir + "\Documents"
            LoadSucess = True
        Catch
        End Try
    End Sub

    Sub ExitApp()
        Try
            ' This delete is not recursive, so a temp folder that still holds files raises an
            ' error that is swallowed, and the folder stays.
            If Directory.Exists(TempFileDir) Then Directory.Delete(TempFileDir)
        Catch

        End Try
    End Sub

    Public Property TempFileDir() As String
        Get
            ' Creation is retried on every read and any failure is swallowed, so the returned path
            ' may not exist. An unset path returns Nothing.
            If Not Directory.Exists(_tempFileDir) Then
                Try : Directory.CreateDirectory(_tempFileDir) : Catch e As UnauthorizedAccessException : Catch c As SystemException : End Try
            End If
            Return _tempFileDir
        End Get
        Set(ByVal value As String)
            _tempFileDir = value
        End Set
    End Property

    Public Property OutputSysPath() As String
        Get
            If Not Directory.Exists(_OutputSysPath) Then
                Try : Directory.CreateDirectory(_OutputSysPath) : Catch e As UnauthorizedAccessException : Catch c As SystemException : End Try
            End If
            Return _OutputSysPath
        End Get
        Set(ByVal value As String)
            _OutputSysPath = value
        End Set
    End Property

End Module
