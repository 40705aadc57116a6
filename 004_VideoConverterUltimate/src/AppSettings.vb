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
        OutputDirectory_Convert = Path.Combine(GetFolderPath(SpecialFolder.MyVideos), AppInfo.ProductName)
        OutputDirectory_SnapShot = Path.Combine(GetFolderPath(SpecialFolder.MyPictures), AppInfo.ProductName)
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

    ''' <summary>
    ''' Performs the action: shuts down, locks or suspends the computer (CommonUtility's
    ''' SystemOperations), or quits the program; None does nothing.
    ''' </summary>
    <Extension()>
    Public Sub ExecuteTask(ByVal task As FinishTask)
        Select Case task
            Case FinishTask.Shutdown
                Systems.SystemOperations.Shutdown()
            Case FinishTask.Lock
                Systems.SystemOperations.Lock()
            Case FinishTask.Sleep
                Systems.SystemOperations.Sleep()
            Case FinishTask.Quit
                FormMain.QuitApp()
        End Select
    End Sub

    Public Sub Initilize()
#If DEBUG Then
        Console.WriteLine("initilizing settings")
#End If
    End Sub

    ''' <summary>
    ''' Reads the settings saved in file (ConfigFile when omitted); without the file the defaults stay.
    ''' </summary>
    Public Sub Load(Optional ByVal file As String = Nothing)
#If DEBUG Then
        Console.WriteLine("loading settings config")
#End If
        file = If(file, ConfigFile)
        If IO.File.Exists(file) Then
            Dim root As XElement = XElement.Load(file)
            For Each e As XElement In root.Elements()
                Dim p = GetType(AppSettings).GetProperty(e.Name.LocalName)
                If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(Nothing, Convert.ChangeType(e.Value, p.PropertyType))
            Next
            ConvertFinishTask = CInt(Val(root.Element(NameOf(ConvertFinishTask))?.Value))
        End If
        ' The output folder is created when missing, the way AppConfig's folders are: a folder that
        ' can't be created stays missing.
        Try : Directory.CreateDirectory(OutputDirectory_Convert) : Catch e As UnauthorizedAccessException : Catch c As SystemException : End Try
    End Sub

    ''' <summary>
    ''' Writes the settings, the action after converting and the main window's handle to file
    ''' (ConfigFile when omitted).
    ''' </summary>
    Public Sub Save(Optional ByVal file As String = Nothing)
#If DEBUG Then
        Console.WriteLine("saving settings config")
#End If
        Dim root As New XElement("ProgramData", From p In GetType(AppSettings).GetProperties()
                                                Where p.CanWrite AndAlso p.GetValue(Nothing) IsNot Nothing
                                                Select New XElement(p.Name, p.GetValue(Nothing)))
        root.Add(New XElement(NameOf(ConvertFinishTask), ConvertFinishTask), New XElement("MainWindowHandle", mainWindowHandle_))
        root.Save(If(file, ConfigFile))
    End Sub

    Private mainWindowHandle_ As Integer

    ''' <summary>
    ''' The main window's handle as the running program saved it in ConfigFile, so a second start
    ''' finds the first one's window; 0 when none is saved.
    ''' </summary>
    Public Function GetMainWindowHandle() As Integer
        If Not IO.File.Exists(ConfigFile) Then Return 0
        Return CInt(Val(XElement.Load(ConfigFile).Element("MainWindowHandle")?.Value))
    End Function

    Public Sub SaveMainWindowHandle(ByVal mainWindowHandle As Integer)
#If DEBUG Then
        Console.WriteLine("saving main window hanle settings config")
#End If
        mainWindowHandle_ = mainWindowHandle
        Save()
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
