''' <summary>
''' Shows the given string in ResultsText as a modal dialog owned by MainForm. It returns the
''' DialogResult that the OK or Cancel handler sets before closing.
''' </summary>
Friend Class WandResultsPopup

    Public Function LoadOrPop(ByVal str As String) As System.Windows.Forms.DialogResult
        ResultsText.Text = str
        Return Me.ShowDialog(My.Forms.MainForm)
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub



End Class
