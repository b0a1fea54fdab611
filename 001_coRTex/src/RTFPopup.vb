''' <summary>
''' Shows a named help file in a rich text box, lets the user edit it, and asks to save edits before
''' another file is loaded or the form closes. LoadOrPop loads the file through RefreshMe before
''' showing the form. Every text change sets bEdited, and loading, saving or closing clears it.
''' </summary>
Friend Class RTFPopup
    Inherits SmartForm
    Private CurrentFile As String
    Private bEdited As Boolean = False

    Overloads Sub LoadOrPop(ByVal title As String, ByVal fileName As String)
        RefreshMe(title, fileName)
        MyBase.LoadOrPop(Nothing)
    End Sub

    Public Overridable Sub RefreshMe(ByVal title As String, ByVal fileName As String)
        Try
            If bEdited Then QuerySave()
            Me.Text = title
            ' Looks under ..\Interface\Help first and falls back to a Help folder beside the
            ' application.
            Dim FullFileName As String = My.Application.Info.DirectoryPath & "\..\Interface\Help\" & fileName & ".rtf"
            If Filename_Exists(FullFileName) = 0 Then
                FullFileName = My.Application.Info.DirectoryPath & "\Help\" & fileName & ".rtf"
            End If
            CurrentFile = FullFileName
            If Filename_Exists(FullFileName) Then
                Try
                    ' Loading raises TextChanged, which is why bEdited is reset once loading ends.
                    RichTextBox1.LoadFile(FullFileName)
                Catch ex As Exception
                    RichTextBox1.Text = "File could not be opened: " & FullFileName & ChrW(13) & ChrW(10) & ex.Message
                End Try
            Else
                RichTextBox1.Text = "File not found: " & FullFileName
            End If
            RichTextBox1.SelectionStart = 0
            bEdited = False
        Catch ex As Exception
            MessageBox.Show("Error in RTFPopup::RefreshMe() = " & ex.ToString)
        End Try
    End Sub

    Private Sub QuerySave()
        Dim response As MsgBoxResult
        If bEdited Then
            response = MsgBox("Save changes?", MsgBoxStyle.YesNo, "Text has changed")
            If response = vbYes Then SaveFile()
        End If
    End Sub

    Private Sub PanelHelp_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        QuerySave()
        ' Cleared even when the user declines to save, so the next RefreshMe does not ask again.
        bEdited = False
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBox1.TextChanged
        bEdited = True
    End Sub

    Sub Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.RichTextBox1.SaveFile(CurrentFile)
    End Sub

    Private Sub SaveFile()
        Try
            Me.RichTextBox1.SaveFile(CurrentFile)
        Catch ex As Exception
            ' A failed save is only reported on the status bar; bEdited is still cleared, so no
            ' further prompt follows.
            SetStatusBarText("Saving file failed: " & ex.Message, True)
        End Try
        bEdited = False
    End Sub

End Class
