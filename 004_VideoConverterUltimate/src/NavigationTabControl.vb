''' <summary>
''' Holds the pages of the main window that the navigation items select; SelectedTab is the page
''' on show, or Nothing.
''' </summary>
Public Class NavigationTabControl
    Inherits Panel

    Public Property SelectedTab As MainTabPage
End Class
