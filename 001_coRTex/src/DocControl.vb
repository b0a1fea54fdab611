' Wraps a rich-text control in a pane that opens, edits and saves documents through a right-click
' menu, starting read-only with its toolbars hidden. Right-clicking toggles edit mode, which shows
' the bars and lets the user edit; leaving edit mode offers to save. Loading and saving pick the
' stream format from the last three characters of the file name. The current folder and name live
' in per-instance fields, while the working folder is shared by all instances and persisted
' through ReadSettings and WriteSettings. Option Compare Text makes string comparisons such as the
' extension cases case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports TXTextControl
Imports System.Xml
Imports System.Drawing.Printing
Imports System.IO

Friend Class DocControl
    Inherits MyUserControl

    ''' <summary>
    ''' Returns Nothing only until a name has been set; after NewFile both parts are empty strings,
    ''' so the result is "" rather than Nothing.
    ''' </summary>
    Public Function GetLoadedFile() As String
        If (m_strLastFilename Is Nothing) Then
            Return Nothing
        End If
        Return (m_strLastFolder & m_strLastFilename)

    End Function

    ''' <summary>
    ''' The pane index is kept for the mouse-down notification to the graphics control. ClearText
    ''' must follow InitializeComponent because it uses TextControl1.
    ''' </summary>
    Public Sub New(ByVal iPane As Integer)
        '  This call is required by the Windows Form Designer.
        InitializeComponent()

        m_iPane = iPane
        '
        '  Initialize the document
        '
        ClearText()

    End Sub

    Private Sub DocView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        '  text control needs a few hints to get everything connected
        '
        TextControl1.ButtonBar = ButtonBar1
        TextControl1.RulerBar = RulerBar1
        TextControl1.StatusBar = StatusBar1

        ' The bars stay hidden until SetEditMode turns editing on.
        ButtonBar1.Visible = False
        RulerBar1.Visible = False
        StatusBar1.Visible = False

    End Sub

    ''' <summary>
    ''' An empty name resets both parts to "" without touching the shared working folder; a real
    ''' path also makes its folder the working folder for later open and save dialogs.
    ''' </summary>
    Private Sub UpdateLoadedFileName(ByVal strFileName As String)

        If (strFileName Is Nothing OrElse strFileName.Length < 1) Then
            m_strLastFolder = ""
            m_strLastFilename = ""
        Else
            ParsePath(strFileName, m_strLastFolder, m_strLastFilename)
            m_strWorkingFolder = m_strLastFolder
        End If

    End Sub
    ''' <summary>
    ''' An empty name starts a new document and still reports success. A name under three characters
    ''' makes Substring throw, which lands in the error handler and returns False after a message.
    ''' </summary>
    Public Function LoadFile(ByRef strFilename As String, Optional ByRef iFilterIndex As Short = 1) As Boolean
        On Error GoTo Err

        If (strFilename Is Nothing OrElse strFilename.Length < 1) Then
            NewFile()
            Return True
        End If

        ' Only the last three characters are checked: "page.html" yields "tml" and "a.tx" yields
        ' ".tx". Unlisted endings such as "ocx" fall through to InternalFormat.
        Dim exten As String = LCase(strFilename.Substring(strFilename.Length - 3, 3))
        Dim StreamType As TXTextControl.StreamType
        Select Case exten
            Case "txt"
                StreamType = TXTextControl.StreamType.PlainText
            Case "htm", "tml"
                StreamType = TXTextControl.StreamType.HTMLFormat
            Case ".tx"
                StreamType = TXTextControl.StreamType.InternalUnicodeFormat
            Case "doc"
                StreamType = TXTextControl.StreamType.WordprocessingML
            Case "rtf"
                StreamType = TXTextControl.StreamType.RichTextFormat
            Case "xml"
                StreamType = TXTextControl.StreamType.XMLFormat
            Case "css"
                StreamType = TXTextControl.StreamType.CascadingStyleSheet
            Case "pdf"
                StreamType = TXTextControl.StreamType.AdobePDF
            Case Else
                StreamType = TXTextControl.StreamType.InternalFormat
        End Select
        Dim loadSettings As New TXTextControl.LoadSettings()

        TextControl1.Load(strFilename, StreamType, loadSettings)

        ' Reached only when Load did not raise, so a failed load keeps the previous file name.
        UpdateLoadedFileName(strFilename)

        Return True

Err:
        MsgBox("Unable to load " & strFilename & ".  " & Err.Description)
        Return False

    End Function
    '
    '  Make this Doc View forget about the file it loaded earlier
    '
    Private Sub NewFile()

        ' menuEdit.Checked mirrors m_bEditMode, so the save prompt appears only when the document
        ' is being edited.
        If (menuEdit.Checked) Then
            Dim iRtn As Microsoft.VisualBasic.MsgBoxResult
            iRtn = MsgBox("Would you like to save the current file first?", MsgBoxStyle.YesNo, "Save?")
            If (iRtn = MsgBoxResult.Yes) Then
                SaveOrSaveAs(False)
            End If
        End If

        '
        '  Start a new one
        '
        ClearText()
        '
        '  Set the filename to null so all subsequent operations are 
        '  interpreted as "save as" a new file.
        '
        UpdateLoadedFileName("")

    End Sub

    Private Sub OpenFile()

        '
        '  Open
        ' 
        OpenFileDialog1.RestoreDirectory = True
        ' Falls back to the process's current directory when no working folder is known yet.
        If StrLen(m_strWorkingFolder) = 0 Then
            OpenFileDialog1.InitialDirectory = CurDir()
        Else
            OpenFileDialog1.InitialDirectory = m_strWorkingFolder
        End If
        If StrLen(m_strLastFilename) = 0 Then
            OpenFileDialog1.FileName = ""
        Else
            OpenFileDialog1.FileName = m_strLastFilename
        End If
        Dim iRtn As DialogResult
        iRtn = OpenFileDialog1.ShowDialog()
        If iRtn = DialogResult.OK Then
            ' The return value is ignored here because LoadFile already shows its own error
            ' message.
            LoadFile(OpenFileDialog1.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same extension-to-format table as LoadFile. It does not update the loaded file
    ''' name; ShowSaveAndUpdate does that after a successful save.
    ''' </summary>
    Private Function SaveFile(ByRef strFilename As String) As Boolean
        On Error GoTo Err

        '
        '  Find the StreamType
        '
        Dim exten As String = LCase(strFilename.Substring(strFilename.Length - 3, 3))
        Dim StreamType As TXTextControl.StreamType
        Select Case exten
            Case "txt"
                StreamType = TXTextControl.StreamType.PlainText
            Case "htm", "tml"
                StreamType = TXTextControl.StreamType.HTMLFormat
            Case ".tx"
                StreamType = TXTextControl.StreamType.InternalUnicodeFormat
            Case "doc"
                StreamType = TXTextControl.StreamType.WordprocessingML
            Case "rtf"
                StreamType = TXTextControl.StreamType.RichTextFormat
            Case "xml"
                StreamType = TXTextControl.StreamType.XMLFormat
            Case "css"
                StreamType = TXTextControl.StreamType.CascadingStyleSheet
            Case "pdf"
                StreamType = TXTextControl.StreamType.AdobePDF
            Case Else
                StreamType = TXTextControl.StreamType.InternalFormat
        End Select

        '
        '  Save 
        '
        Dim saveSettings As New TXTextControl.SaveSettings()
        ' Line endings are forced to CR/LF for every format.
        saveSettings.LineEndType = LineEndType.CarriageReturnLineFeed
        TextControl1.Save(strFilename, StreamType, saveSettings)

        '
        '  Return the file and update the loaded filename
        '
        strFilename = saveSettings.SavedFile

        Return True

Err:
        MsgBox("Unable to save " & strFilename & ".  " & Err.Description)
        Return False

    End Function

    ''' <summary>
    ''' Returns the mode that actually took effect, which can stay False when the file is read-only.
    ''' menuEdit_Click relies on that result to set its check mark.
    ''' </summary>
    Public Function SetEditMode(ByRef bEditable As Boolean) As Boolean

        m_bEditMode = bEditable

        If (m_bEditMode = True) Then

            '
            '  Can not edit a readonly file
            '
            Dim strPath As String = m_strLastFolder & m_strLastFilename
            ' A new document has an empty path, which skips the read-only check; concatenating two
            ' Nothing fields also gives "".
            If (strPath.Length > 0 AndAlso IsFileReadOnly(strPath)) Then
                MsgBox("Can not edit a read-only file.")
                m_bEditMode = False
            Else
                ButtonBar1.Visible = True
                RulerBar1.Visible = True
                StatusBar1.Visible = True
                '
                '  Turn on edit mode for plain text
                '
                TextControl1.EditMode = TXTextControl.EditMode.Edit

            End If


        Else

            ' Leaving edit mode always asks before saving, and for an unnamed document answering
            ' No clears the text.
            SaveOrSaveAs(True)
            '
            '  Turn off edit mode for plain text
            '
            ButtonBar1.Visible = False
            RulerBar1.Visible = False
            StatusBar1.Visible = False
            TextControl1.EditMode = TXTextControl.EditMode.ReadOnly

        End If
        ' Focus follows the final mode, so a refused read-only file releases the keyboard rather
        ' than grabbing it.
        SetEditMode = m_bEditMode

        If (m_bEditMode) Then
            GetKeyboardFocus(TextControl1)
        Else
            ReleaseKeyboardFocus()
        End If

    End Function


    Public Function GetEditMode() As Boolean

        GetEditMode = m_bEditMode

    End Function

    Private Function ShowSaveAndUpdate() As DialogResult
        '
        '  Update the save dialog box with latest namespace and
        '  project information.   
        '
        Dim strFilter As String = "All Files (*.*)|*.*"
        ' "Unicode Text" shares the *.txt pattern, but SaveFile chooses the format only from the
        ' extension, so both filters save as plain text.
        strFilter = strFilter & "|Plain Text (*.txt)|*.txt"
        strFilter = strFilter & "|Unicode Text (*.txt)|*.txt"
        strFilter = strFilter & "|Hypertext (*.html)|*.htm;*.html"
        strFilter = strFilter & "|TX Text (*.tx)|*.tx"
        strFilter = strFilter & "|MS Word (*.doc)|*.doc"
        strFilter = strFilter & "|Rich Text (*.rtf)|*.rtf"
        strFilter = strFilter & "|XML (*.xml)|*.xml"
        strFilter = strFilter & "|CSS (*.css)|*.css"
        strFilter = strFilter & "|Adobe PDF (*.pdf) |*.pdf"
        SaveFileDialog1.Filter = strFilter
        SaveFileDialog1.DefaultExt = "txt"
        If StrLen(m_strWorkingFolder) = 0 Then
            SaveFileDialog1.InitialDirectory = CurDir()
        Else
            SaveFileDialog1.InitialDirectory = m_strWorkingFolder
        End If
        If StrLen(m_strLastFilename) = 0 Then
            SaveFileDialog1.FileName = ""
        Else
            SaveFileDialog1.FileName = m_strLastFilename
        End If
        ' Index 1 is the first entry, All Files.
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.Title = "Save File As..."
        ShowSaveAndUpdate = SaveFileDialog1.ShowDialog()
        If (ShowSaveAndUpdate = DialogResult.OK) Then
            ' The extra parentheses pass a copy, so SaveFile's write-back of the saved name cannot
            ' overwrite the dialog's FileName.
            If (SaveFile((SaveFileDialog1.FileName))) Then
                UpdateLoadedFileName(SaveFileDialog1.FileName)
            End If
        End If

    End Function

    Private Sub SaveOrSaveAs(ByVal prompts As Boolean)

        Dim iRtn As MsgBoxResult

        ' A name that is Nothing also equals "" under Visual Basic string comparison, so a
        ' document that was never named takes this branch.
        If (m_strLastFilename = "") Then

            iRtn = MsgBoxResult.Yes

            If prompts Then
                ' With prompts False, as from the Save menu, an unnamed document goes straight to
                ' the save dialog.
                iRtn = MsgBox("This is a new text file.  Do you wish to save it now?",
                    MsgBoxStyle.YesNo, "Save new file?")
            End If

            If iRtn = MsgBoxResult.Yes Then
                ShowSaveAndUpdate()
            Else
                ' Declining to save a new document discards its contents.
                ClearText()
            End If

        Else

            iRtn = MsgBoxResult.Yes

            If prompts Then
                iRtn = MsgBox("Do you wish to save this file", MsgBoxStyle.YesNo)
            End If

            If (iRtn = MsgBoxResult.Yes) Then
                ' A named document is saved in place to its original folder and name, without a
                ' dialog.
                SaveFile(m_strLastFolder & m_strLastFilename)
            End If

        End If

    End Sub

    Private Sub ClearText()
        TextControl1.ResetContents()
        ' The placeholder is real document content, so it is what an unedited new document
        ' contains.
        TextControl1.Text = "[ Right-click to edit text ]"
    End Sub

    ''' <summary>
    ''' In edit mode everything is enabled except New and Open; otherwise only Edit, New and Open
    ''' are, so cut, paste and save need edit mode.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        menuEdit.Checked = m_bEditMode
        If (m_bEditMode) Then
            For Each menuItem As ToolStripItem In ContextMenuStrip1.Items
                menuItem.Enabled = True
            Next
            MenuNew.Enabled = False
            menuOpen.Enabled = False
        Else
            For Each menuItem As ToolStripItem In ContextMenuStrip1.Items
                menuItem.Enabled = False
            Next
            menuEdit.Enabled = True
            MenuNew.Enabled = True
            menuOpen.Enabled = True
        End If

    End Sub

    Private Sub menuEdit_Click(sender As Object, e As EventArgs) Handles menuEdit.Click
        ' The old state is kept so focus changes only when the toggle actually switched modes.
        Dim bEditMode As Boolean = menuEdit.Checked
        menuEdit.Checked = SetEditMode(Not menuEdit.Checked)
        If (bEditMode <> menuEdit.Checked) Then
            If (menuEdit.Checked) Then
                GetKeyboardFocus(Me)
            Else
                ReleaseKeyboardFocus()
            End If
        End If
    End Sub

    Private Sub menuNew_Click(sender As Object, e As EventArgs) Handles MenuNew.Click
        NewFile()
    End Sub

    Private Sub menuOpen_Click(sender As Object, e As EventArgs) Handles menuOpen.Click
        OpenFile()
    End Sub

    Private Sub menuCut_Click(sender As Object, e As EventArgs) Handles menuCut.Click
        TextControl1.Cut()
    End Sub

    Private Sub menuCopy_Click(sender As Object, e As EventArgs) Handles menuCopy.Click
        TextControl1.Copy()
    End Sub

    Private Sub menuPaste_Click(sender As Object, e As EventArgs) Handles menuPaste.Click
        TextControl1.Paste()
    End Sub

    Private Sub menuDelete_Click(sender As Object, e As EventArgs) Handles menuDelete.Click
        TextControl1.Clear()
    End Sub

    Private Sub HighlightHyperlinks(ByVal tx As TextControl, ByVal Highlight As Boolean)

        Dim selStart As Integer
        Dim selLen As Integer

        selStart = tx.Selection.Start
        selLen = tx.Selection.Length

        For Each hyperlink As TXTextControl.HypertextLink In tx.HypertextLinks

            ' Selection positions are taken as one less than the link's Start; a link with Start 5
            ' and Length 4 selects positions 4 to 8.
            tx.Selection.Start = hyperlink.Start - 1
            tx.Selection.Length = hyperlink.Length

            If Highlight Then
                tx.Selection.ForeColor = Color.Blue
                tx.Selection.Underline = FontUnderlineStyle.Single
            Else
                tx.Selection.ForeColor = Color.Black
                tx.Selection.Underline = FontUnderlineStyle.None
            End If

            ' The caller's selection is restored after each link, so it is unchanged when the loop
            ' ends.
            tx.Selection.Start = selStart
            tx.Selection.Length = selLen

        Next

    End Sub

    Private Sub menuInsertPicture_Click(sender As Object, e As EventArgs) Handles menuInsertPicture.Click
        Try
            Dim tximage As New TXTextControl.Image

            ' Any failure while adding the image is reported in a message box rather than raised.
            TextControl1.Images.Add(tximage, TXTextControl.HorizontalAlignment.Left, -1, TXTextControl.ImageInsertionMode.AsCharacter)

        Catch ex As Exception
            MsgBox("Composer encountered an error while importing the image: " & ex.Message)
        End Try
    End Sub

    Private Sub TextControl1_MouseDown(sender As Object, e As MouseEventArgs) Handles TextControl1.MouseDown
        ' forward the mouse click to the Graphics tab so the range values can be updated in the grid view.
        MainForm.GraphicsControl.SetSelectedPaneIndex(m_iPane)
    End Sub

    Private Sub menuSave_Click(sender As Object, e As EventArgs) Handles menuSave.Click
        SaveOrSaveAs(False)
    End Sub

    Private Sub menuSaveAs_Click(sender As Object, e As EventArgs)
        ShowSaveAndUpdate()
    End Sub

    Private Sub TextControl1_Enter(sender As Object, e As EventArgs) Handles TextControl1.Enter
        ' Focus is taken only while editing, but released on every leave.
        If (m_bEditMode) Then
            GetKeyboardFocus(TextControl1)
        End If
    End Sub

    Private Sub TextControl1_Leave(sender As Object, e As EventArgs) Handles TextControl1.Leave
        ReleaseKeyboardFocus()
    End Sub

    ''' <summary>
    ''' The working folder is shared, so one read sets it for every pane; a missing value reads as
    ''' "".
    ''' </summary>
    Public Shared Sub ReadSettings(ByVal Reader As ConfigFileReader)

        Reader.EnterGroup("DocView")

        m_strWorkingFolder = Reader.ReadValue("WorkingFolder", "")

        Reader.ExitGroup()

    End Sub

    ''' <summary>
    ''' Writes the shared working folder under the same group and key that ReadSettings reads.
    ''' </summary>
    Public Shared Sub WriteSettings(ByVal Writer As ConfigFileWriter)

        Writer.BeginGroup("DocView")

        Writer.WriteValue("WorkingFolder", m_strWorkingFolder)

        Writer.EndGroup()

    End Sub


    Private m_bEditMode As Boolean = False
    ''' <summary>
    ''' Nothing until a file is loaded or NewFile runs; the constructor's ClearText does not set it.
    ''' </summary>
    Private m_strLastFolder As String = Nothing
    Private m_strLastFilename As String = Nothing
    ''' <summary>
    ''' Shared across all instances and updated whenever any pane loads or saves a named file.
    ''' </summary>
    Private Shared m_strWorkingFolder As String = Nothing


    ''' <summary>
    ''' Stays -1 only until the constructor stores the pane index passed in.
    ''' </summary>
    Private m_iPane As Integer = -1
End Class
