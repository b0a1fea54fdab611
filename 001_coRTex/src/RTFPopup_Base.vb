' Shows a file in a rich-text popup and tracks whether the user has edited it, so that changes can
' be offered for saving. LoadOrPop fills the form through RefreshMe before the base form shows it.
' RefreshMe first offers to save pending edits and then loads the new file. The TextChanged
' handler sets bEdited, and RefreshMe, SaveFile and the closing handler clear it. QuerySave asks
' only while the flag is set and writes the text back to CurrentFile.
Imports System.Windows.Forms
Friend Class RTFPopup_Base
    Inherits SmartForm

    Private CurrentFile As String
    Private bEdited As Boolean = False


#Region "Form Functions"
    Public Overloads Sub LoadOrPop(ByVal title As String, ByVal fileName As String)
        RefreshMe(title, fileName)
        ' Content is loaded before the base call shows the form, so the form appears already
        ' filled.
        MyBase.LoadOrPop(Nothing)
    End Sub

    Public Overridable Sub RefreshMe(ByVal title As String, ByVal fileName As String)
        Try
            ' This runs before CurrentFile is overwritten, so a "Yes" saves the edits to the
            ' previously loaded file, not to the new one.
            If bEdited Then QuerySave()
            Me.Text = title
            CurrentFile = fileName
            If Filename_Exists(fileName) Then
                Try
                    ' The test is case-sensitive, so only names ending exactly in ".txt" are read
                    ' as plain text. Any other name, including ".TXT", uses the default rich-text
                    ' stream type.
                    If fileName.EndsWith(".txt") Then
                        RichTextBox1.LoadFile(fileName, RichTextBoxStreamType.PlainText)
                    Else
                        RichTextBox1.LoadFile(fileName)
                    End If
                Catch e As Exception
                    ' A load failure is shown inside the text box rather than in a dialog.
                    RichTextBox1.Text = "File could not be opened: " & fileName & vbCrLf & e.Message
                End Try
            Else
                RichTextBox1.Text = "File not found: " & fileName
            End If
            RichTextBox1.SelectionStart = 0
            ' Loading a file or writing a message raises TextChanged, which sets the flag.
            ' Clearing it here keeps a fresh load from counting as an edit.
            bEdited = False
        Catch e As Exception
            MessageBox.Show("Error in RTFPopup_Base::RefreshMe() = " & e.ToString)
        End Try
    End Sub

    Private Sub QuerySave()
        If bEdited Then
            Dim msg As MsgBoxResult = MsgBox("Save changes?", MsgBoxStyle.YesNo, "Text has changed")
            If msg = MsgBoxResult.Yes Then SaveFile()
        End If
    End Sub

    'Remove this function if no edit/save/cancel is needed
    Private Sub PanelHelp_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        QuerySave()
        bEdited = False
    End Sub

    'Remove this function if no edit/save/cancel is needed
    Private Sub RichTextBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RichTextBox1.TextChanged
        bEdited = True
    End Sub

    Public Sub Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        RichTextBox1.SaveFile(CurrentFile)
    End Sub

    Private Sub SaveFile()
        Try
            RichTextBox1.SaveFile(CurrentFile)
        Catch e As Exception
            ' The failure only goes to the status bar. The flag is still cleared below, so the
            ' same edits are not offered for saving again.
            SetStatusBarText("Saving file failed: " & e.Message, True)
        End Try
        bEdited = False
    End Sub

#End Region
End Class
