Imports log4net

''' <summary>
''' Looks for a newer version of the program.
''' </summary>
Public Module UpdateChecker

    Private ReadOnly log As ILog = LogManager.GetLogger(GetType(UpdateChecker))

    ''' <summary>
    ''' Checks for a newer version without asking the user. The vendor's update server is not part
    ''' of this project, so there is nothing to compare with and the installed version stays.
    ''' </summary>
    Public Sub CheckUpdateQuite()
        log.InfoFormat("No update source; version {0} stays.", AppInfo.Version)
    End Sub

End Module
