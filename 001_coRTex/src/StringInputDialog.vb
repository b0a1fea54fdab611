''' <summary>
''' Modal dialog that asks for one line of text under a prompt and returns it, or Nothing if the
''' dialog is not accepted.
''' </summary>
Friend Class StringInputDialog
    Function LoadOrPop(ByVal prompt As String, Optional ByVal title As String = Nothing) As String
        ' Without a title, the prompt is reused as the window caption.
        If title Is Nothing Then title = prompt
        Text = title
        PromptText.Text = prompt
        TextInput.Text = Nothing
        Dim rslt As DialogResult = ShowDialog(MainForm)
        Me.Close()
        ' Cancel or closing the window returns Nothing rather than an empty string, so callers can
        ' tell a cancel from blank input.
        If rslt = System.Windows.Forms.DialogResult.OK Then Return TextInput.Text Else Return Nothing
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
