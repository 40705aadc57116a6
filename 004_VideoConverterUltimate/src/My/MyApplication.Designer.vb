Option Strict On
Option Explicit On


Namespace My
    
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Logging and components start, then the single-instance lock and the settings; a second
        ''' instance ends here.
        ''' </summary>
        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            Initialization.Initialize()
            Initialization.SetMessageBox(GetType(FormMsgBox))
            If Not SingleInstance.CreateMutex() Then Return False
            AppSettings.Load()
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        ''' <summary>
        ''' The main window is the single FormMain; ActivateMe shows it and checks the licence.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = FormMain.Instance
            FormMain.Instance.ActivateMe()
        End Sub

        Protected Overrides Sub OnShutdown()
            MyBase.OnShutdown()
            SingleInstance.ReleaseMutex()
            Initialization.UnInitialize()
        End Sub

    End Class
End Namespace
