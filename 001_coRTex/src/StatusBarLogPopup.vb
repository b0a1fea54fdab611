''' <summary>
''' Shows the status bar log file in a rich text box scrolled to its end, and lets callers append
''' lines to the view. Each load or pop reloads the whole file, replacing any appended text; a
''' missing file shows a large-font notice instead, and reload errors appear in a message box.
''' </summary>
Friend Class StatusBarLogPopup
    Inherits SmartForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    Protected Overrides Sub RefreshForLoadOrPop()
        RefreshMe()
    End Sub
    Public Sub RefreshMe()
        Try
            If (Filename_Exists(g_StatusBarLog_FileName) <> 0) Then
                RichTextBox1.LoadFile(g_StatusBarLog_FileName, RichTextBoxStreamType.PlainText)
                RichTextBox1.SelectionStart = RichTextBox1.Text.Length ' move cursor to the end
                RichTextBox1.ScrollToCaret()
            Else
                RichTextBox1.Text = "File not found: " & g_StatusBarLog_FileName
                RichTextBox1.SelectionStart = 0
                ' Selecting the whole notice makes the font change below apply to all of it; the
                ' selection is then collapsed.
                RichTextBox1.SelectionLength = Len(RichTextBox1.Text)
                RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont.Name, 12)
                RichTextBox1.SelectionLength = 0
            End If
        Catch ex As System.Exception
            MessageBox.Show("StatusBarLogPopup exception = " & ex.ToString)
        End Try
    End Sub

    Public Sub AddLine(ByRef strLine As String)
        RichTextBox1.AppendText(strLine & vbCrLf)
        ' Putting the caret at the end and scrolling keeps the newest line in view.
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length ' move cursor to the end
        RichTextBox1.ScrollToCaret()
    End Sub
End Class
