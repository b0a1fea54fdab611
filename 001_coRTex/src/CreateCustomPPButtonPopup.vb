' Lists the hotkey tasks valid for a tool strip's hotkey mode in a grid and, on OK, adds the
' chosen task's name to that tool strip as a button. LoadOrPop must store the tool strip before
' calling the base method, because RefreshForLoadOrPop reads m_ToolStrip.
Option Compare Text

Class CreateCustomPPButtonPopup
    Inherits SmartForm

    Private m_ToolStrip As CortexToolStrip = Nothing

    Public Overloads Sub LoadOrPop(ts As CortexToolStrip)
        m_ToolStrip = ts
        MyBase.LoadOrPop()
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        ' build the list of actions that are valid for the tool strip's hotkey mode
        actionList.Rows.Clear()

        For Each task As HotKeyTask In HotKeyTaskList.GetTaskList
            ' Option Compare Text also excludes "none" written in any letter case.
            If Not task.Name = "NONE" AndAlso task.ModeIsValid(m_ToolStrip.GetHotKeyMode()) Then
                Dim Category As String = ""
                If (Not task.Category Is Nothing) Then
                    Category = task.Category.Text
                End If
                ' Column order is category then name, and OK reads Cells(1) for the name. A task
                ' without a category shows an empty string.
                Dim entryAsArray = New String() {Category, task.Name}
                actionList.Rows.Add(entryAsArray)
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With no row selected, the dialog still closes with OK but adds no button.
        If (actionList.SelectedRows.Count > 0) Then
            Dim PPButton = CType(actionList.SelectedRows(0).Cells(1).Value, String)
            m_ToolStrip.AddButton(PPButton)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
