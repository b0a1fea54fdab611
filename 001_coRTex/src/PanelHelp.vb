''' <summary>
''' Help popup for the panel that MainForm.GetSelectedPanel returns, titled with the strPanelHelpFor
''' resource plus the panel's name and keyed by that name. LoadOrPop and RefreshMe pass both to the
''' RTFPopup base and do nothing when no panel is selected. RefreshMe also returns at once while the
''' popup is hidden.
''' </summary>
Friend Class PanelHelp
    Inherits RTFPopup

    Private CurrentFile As String
    Private bEdited As Boolean

    Public Overloads Sub LoadOrPop()
        Dim s As System.Windows.Forms.Control = MainForm.GetSelectedPanel
        If s IsNot Nothing Then
            LoadOrPop(My.Resources.strPanelHelpFor + " " + s.Name, s.Name)
        End If
    End Sub
    Public Overloads Sub RefreshMe()
        If Not Visible Then Exit Sub
        Dim s As System.Windows.Forms.Control = MainForm.GetSelectedPanel
        If s IsNot Nothing Then
            MyBase.RefreshMe(My.Resources.strPanelHelpFor + " " + s.Name, s.Name)
        End If
    End Sub

    Private Function GetTab(ByVal Parent As DevComponents.DotNetBar.TabControl) As System.Windows.Forms.Control
        Dim c As System.Windows.Forms.Control
        For Each c In Parent.Controls
            If c.Visible Then
                Return c
            End If
        Next
        Return Nothing
    End Function

End Class
