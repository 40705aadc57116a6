''' <summary>
''' The main window's top menu: one check box for each XMenukey.XCheckboxAct, named after it and
''' labelled with its text in the current language.
''' </summary>
Public Class TopMenuControl
    Inherits UserControl

    Private ReadOnly checkBoxes As New Dictionary(Of XMenukey.XCheckboxAct, CheckBox)

    Public Sub New()
        For Each act As XMenukey.XCheckboxAct In [Enum].GetValues(GetType(XMenukey.XCheckboxAct))
            Dim box As New CheckBox With {.Name = act.ToString(), .Text = FindStringByKey(act.ToString()), .AutoSize = True, .Dock = DockStyle.Left}
            checkBoxes.Add(act, box)
            Controls.Add(box)
        Next
    End Sub

    Public Function CheckBoxIsActivated(ByVal act As XMenukey.XCheckboxAct) As Boolean
        Return checkBoxes(act).Checked
    End Function

End Class
