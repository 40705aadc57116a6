Imports Zenvitor
Imports Zenvitor.Common
Imports Zenvitor.Common.Utility
Imports Zenvitor.Common.Languages.Helper
Imports Zenvitor.Common.UI
Imports Zenvitor.Common.UI.Helper
Imports log4net
Imports System.ComponentModel
Imports System.Reactive.Linq
Imports System.Collections.Concurrent
Imports System.Runtime.CompilerServices
Imports VideoConverterUltimate.MediaList
Imports System.Configuration
Imports System.IO.Path
Imports Zenvitor.Winform

''' <summary>
''' This module or class contains initialization and uninitialization codes of components.
''' </summary>
Public Module Initialization

#Region "Fields"

    ''' <summary>
    ''' The logger is fetched when the module loads, so it is never Nothing even if logging
    ''' happens before Initialize runs.
    ''' </summary>
    Private AnotarLogger As ILog = LogManager.GetLogger(NameOf(AnotarLogger))
    ''' <summary>
    ''' ConcurrentBag allows items to be added from several threads without extra locking.
    ''' </summary>
    Private ReadOnly Disposables As New ConcurrentBag(Of IDisposable)

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Initializes disposables.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Private Sub InitializeDisposables()
    End Sub

    ''' <summary>
    ''' Configures log4net (messages go to the console) and gets the logger.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Private Sub InitializeLog4Net()
        log4net.Config.BasicConfigurator.Configure()
        ' log4net hands back the logger cached under this name, so refetching it here gives
        ' the same logger as the field initializer.
        AnotarLogger = LogManager.GetLogger(NameOf(AnotarLogger))
    End Sub


    ''' <summary>
    ''' Unintializes disposables.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Private Sub UnInitializeDisposables()
    End Sub

    ''' <summary>
    ''' Unintializes log4net loggers.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)> _
    Private Sub UnInitializeLog4Net()
        ' This shuts down the whole repository the logger belongs to, closing its appenders,
        ' so no logger in that repository writes afterwards. It must therefore run last.
        AnotarLogger.Logger.Repository.Shutdown()

    End Sub

#End Region

#Region "Public Methods And Operators"

    ''' <summary>
    ''' Initializes components.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub Initialize()
        ' Synchronized on a module method locks on the module type, so this and the other
        ' Synchronized methods here never run at the same time. Logging starts first so the
        ' later steps can log.
        InitializeLog4Net()
        InitializeDisposables()
    End Sub


    ''' <summary>
    ''' Sets the delegates for callbacks.
    ''' </summary>
    ''' <param name="getIsRegisteredCallback">The callback to get the value shows whether application is registered.</param>
    ''' <param name="getAppCallback">The callback to get the application specific value.</param>
    ''' <param name="getAppSettingsCallback">The callback to get the application configuration.</param>
    ''' <param name="setAppSettingsCallback">The callback to set the application configuration.</param>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub SetCallbacks(Optional ByVal getIsRegisteredCallback As Func(Of Boolean) = Nothing,
                            Optional ByVal getAppCallback As Func(Of String, Object) = Nothing,
                            Optional ByVal getAppSettingsCallback As Func(Of String, Object) = Nothing,
                            Optional ByVal setAppSettingsCallback As Action(Of String, Object) = Nothing)

        ' The delegate is stored on the shared helper instance; passing Nothing overwrites an
        ' earlier delegate with Nothing.
        Dim helper = CrossThreadHelper.GetInstance()
        helper.GetIsRegisteredCallback = getIsRegisteredCallback

    End Sub

    ''' <summary>
    ''' Sets the delegate for handlers.
    ''' </summary>
    ''' <param name="appSettingsChangedHandler"> The handler for app settings changed event.</param>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub SetHandlers(Optional ByVal appSettingsChangedHandler As Action(Of PropertyChangedEventHandler) = Nothing)
        Dim helper = CrossThreadHelper.GetInstance()

    End Sub

    ''' <summary>
    ''' Sets the specified language for resources.
    ''' </summary>
    ''' <param name="languageName">The name of the language.</param>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub SetLanguage(Optional ByVal languageName As String = "English")
    End Sub

    ''' <summary>
    ''' Sets the customized message box.
    ''' </summary>
    ''' <param name="type">The type of a class that derived from MessageBox class.</param>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub SetMessageBox(type As Type)
        ' Registers the given type through the Docker in place of MessageBox; the type is
        ' meant to derive from MessageBox.
        Dim docker As Docker = MessageBox.Docker
        docker.SetCustomizedComponent(GetType(MessageBox), type)
    End Sub

    ''' <summary>
    ''' Sets the customized renderer.
    ''' </summary>
    ''' <param name="type">The type of which a class.</param>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub SetRenderer(type As Type)
        ' Registers the given type through the style Docker in place of Renderer.
        Dim docker As Docker = StyleManager.Docker
        docker.SetCustomizedComponent(GetType(Renderer), type)

    End Sub

    ''' <summary>
    ''' Sets the customized TrialReminder.
    ''' </summary>
    ''' <param name="type">The type of which a class.</param>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub SetTrialReminder(type As Type)

        ' Registers the given type through the Docker in place of TrialReminder.
        Dim docker As Docker = TrialReminderForm.Docker
        docker.SetCustomizedComponent(GetType(TrialReminder), type)

    End Sub

    ''' <summary>
    ''' Unintializes components.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.Synchronized)> _
    Public Sub UnInitialize()

        ' Steps run in the reverse order of Initialize, so logging still works while
        ' disposables are torn down.
        UnInitializeDisposables()
        UnInitializeLog4Net()

    End Sub

#End Region

End Module
