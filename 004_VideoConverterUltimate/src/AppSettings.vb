Imports System.Environment
Imports System.IO
Imports System.Collections.ObjectModel
Imports System.Runtime.CompilerServices
Imports AppCore
Imports CommonUtility

Public Module AppSettings
    Private language_ As String

    Public Property language As String
        Get
            Return language_
        End Get
        Set(ByVal value As String)
            language_ = value
        End Set
    End Property

    Private ConfirmOnClose_ As Boolean

    Public Property ConfirmOnClose As Boolean
        Get
            Return ConfirmOnClose_
        End Get
        Set(ByVal value As Boolean)
            ConfirmOnClose_ = value
        End Set
    End Property

    Private closeToTray_ As Boolean

    Public Property CloseToTray As Boolean
        Get
            Return closeToTray_
        End Get
        Set(ByVal value As Boolean)
            closeToTray_ = value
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

    ''' <summary>
    ''' Hands the product and registry facts of AppInfo to AppCore's AppSetInfo, which the buy link
    ''' and the registry keys read.
    ''' </summary>
    Private Sub ValidateInfoSetting()
        AppSetInfo.RegistryName = AppInfo.RegistryName
        AppSetInfo.ProductID = AppInfo.ProductID
        AppSetInfo.VendorID = AppInfo.VendorID
        AppSetInfo.LinkID = AppInfo.LinkID
        AppSetInfo.ProductType = AppInfo.ProductType
        AppSetInfo.Version = AppInfo.Version
        AppSetInfo.CreateTime = AppInfo.CreateTime
        AppSetInfo.IsFree = AppInfo.IsFree
    End Sub

    ''' <summary>
    ''' The user's interface preferences; a change reapplies the settings to the main window.
    ''' </summary>
    Public ReadOnly UIPreference As New ObservableCollection(Of String)

    ''' <summary>
    ''' True when the user chose the main window's hotkey (HotkeyKey with the HotkeyAlt, HotkeyCtrl
    ''' and HotkeyShift modifiers); otherwise the default hotkey is used.
    ''' </summary>
    Public Property EnableHotkey As Boolean
    Public Property HotkeyKey As Integer
    Public Property HotkeyAlt As Boolean
    Public Property HotkeyCtrl As Boolean
    Public Property HotkeyShift As Boolean

    ''' <summary>
    ''' Seconds the countdown waits before the action after converting runs.
    ''' </summary>
    Public Property ExeOperationTime As Integer = 10

    ''' <summary>
    ''' True when converted files go beside their source files rather than to OutputDirectory_Convert.
    ''' </summary>
    Public Property SaveToOriginalFolder As Boolean

    ''' <summary>
    ''' The action's name in the current language, as the after-converting menu shows it.
    ''' </summary>
    <Extension()>
    Public Function ToText(ByVal task As FinishTask) As String
        Select Case task
            Case FinishTask.Shutdown
                Return FindStringByKey("Task.Finish.Shutdown")
            Case FinishTask.Lock
                Return FindStringByKey("Task.Finish.Lock Screen")
            Case FinishTask.Sleep
                Return FindStringByKey("Task.Finish.sleep")
            Case FinishTask.Quit
                Return FindStringByKey("Task.Finish.quit")
            Case Else
                Return FindStringByKey("Task.Finish.Do.Nothing")
        End Select
    End Function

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
            Return OutputDirectory_SnapShot_
        End Get
        Set(ByVal value As String)
            OutputDirectory_SnapShot_ = value
        End Set
    End Property

    Public Property OutputDirectory_Convert As String
        Get
            Return OutputDirectory_Convert_
        End Get
        Set(ByVal value As String)
            OutputDirectory_Convert_ = value
        End Set
    End Property

    Public Property OutputDirectory_Download As String
        Get
            Return OutputDirectory_Download_
        End Get
        Set(ByVal value As String)
            OutputDirectory_Download_ = value
        End Set
    End Property

    Public Property UseProcessorsNum As String
        Get
            Return UseProcessorsNum_
        End Get
        Set(ByVal value As String)
            UseProcessorsNum_ = value
        End Set
    End Property

    Public Property UseProcessorsEnabled As Boolean
        Get
            Return UseProcessorsEnabled_
        End Get
        Set(ByVal value As Boolean)
            UseProcessorsEnabled_ = value
        End Set
    End Property

    Public Property ConfirmOnStop As Boolean
        Get
            Return ConfirmOnStop_
        End Get
        Set(ByVal value As Boolean)
            ConfirmOnStop_ = value
        End Set
    End Property


    Public Property ConfirmOnDelete As Boolean
        Get
            Return ConfirmOnDelete_
        End Get
        Set(ByVal value As Boolean)
            ConfirmOnDelete_ = value
        End Set
    End Property


    Public Property PromptOnComplete As Boolean
        Get
            Return PromptOnComplete_
        End Get
        Set(ByVal value As Boolean)
            PromptOnComplete_ = value
        End Set
    End Property

    Public Property OpenOnComplete As Boolean
        Get
            Return OpenOnComplete_
        End Get
        Set(ByVal value As Boolean)
            OpenOnComplete_ = value
        End Set
    End Property

End Module
