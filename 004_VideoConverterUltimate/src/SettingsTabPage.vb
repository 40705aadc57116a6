Imports System.ComponentModel

Public Class SettingsTabPage

    Public Property NeedSaveConfig() As Boolean = True

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overridable Sub LoadConfigs()
        ' Do nothing. (Derived classes need to override this method.)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        ' Pages that don't save settings, and the designer, skip this, so overrides never run at
        ' design time.
        If Not NeedSaveConfig OrElse DesignMode Then
            Return
        End If

        ' Options load before the language text is applied.
        LoadConfigs()
        UpdateLanguage()
    End Sub

    Public Overridable Function SaveConfigs() As Boolean

        Return True
    End Function

    Public Overridable Sub UpdateLanguage()

    End Sub

End Class
