Imports System.Environment
Imports System.IO
Imports AppCore
Imports CommonUtility

Public Module AppSettings
    Private language_ As String

    Public Property language As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Private ConfirmOnClose_ As Boolean

    Public Property ConfirmOnClose As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Private closeToTray_ As Boolean

    Public Property CloseToTray As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Private useSystemFont As Boolean

    Public ReadOnly ConfigFile As String

    Public ConvertFinishTask As Integer = FinishTask.None

    Private OutputDirectory_SnapShot_ As String
    Private OutputDirectory_Convert_ As String
    Private OutputDirectory_Download_ As String

    ' tasks
    Public Enum FinishTask
        None
        Shutdown
        Lock
        Sleep
        Quit
    End Enum

    Private ConfirmOnStop_ As Boolean

    Private ConfirmOnDelete_ As Boolean

    Private PromptOnComplete_ As Boolean

    Private OpenOnComplete_ As Boolean

    Private UseProcessorsEnabled_ As Boolean

    Private UseProcessorsNum_ As String

    Sub New()
        ValidateInfoSetting()

        AppSetInfo.CompanyName = AppInfo.CompanyName
        AppSetInfo.ProductName = AppInfo.ProductName

        ConfigFile = Path.Combine(AppConfig.UserAppDataPath, "ProgramData.xml")
        ConfirmOnClose = True
        CloseToTray = False
        useSystemFont = False
    End Sub

    Public Sub Initilize()
#If DEBUG Then
        Console.WriteLine("initilizing settings")
#End If
    End Sub

    Public Sub Load()
#If DEBUG Then
        Console.WriteLine("loading settings config")
#End If
    End Sub

    Public Sub Save()
#If DEBUG Then
        Console.WriteLine("saving settings config")
#End If
    End Sub

    Public Function GetMainWindowHandle() As Integer
        Return 0
    End Function

    Public Sub SaveMainWindowHandle(ByVal mainWindowHandle As Integer)
#If DEBUG Then
        Console.WriteLine("saving main window hanle settings config")
#End If
    End Sub

    Public Property OutputDirectory_SnapShot As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property OutputDirectory_Convert As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property OutputDirectory_Download As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property UseProcessorsNum As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Property UseProcessorsEnabled As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property ConfirmOnStop As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    Public Property ConfirmOnDelete As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property


    Public Property PromptOnComplete As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property OpenOnComplete As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

End Module
