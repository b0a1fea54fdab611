' Hosts a document pane that shows a page in WebBrowser1 and can switch into one of two editing
' modes: a formatted editor (TextControl1 with its button, ruler and status bars) or an HTML
' source editor (RichTextBox1), which moves the browser below it as a preview. The loaded path is
' held as a folder plus a filename, which UpdateLoadedFileName sets from loads, saves and browser
' navigation. Saving in place, the read-only check and renavigating after an edit all rebuild the
' path by joining those two fields. Leaving either edit mode offers a save through SaveOrSaveAs
' and then reloads the saved file in the browser. Navigation to command: URLs is intercepted and
' turned into slide calls on MainForm, and clicks report this pane's index to
' MainForm.GraphicsControl.
Option Compare Text

Friend Class WebControl

    'Static vars to that persist from session to session
    Private Shared m_strWorkingFolder As String = ""

    'Member vars
    Private m_bEditMode As Boolean = False
    ''' <summary>
    ''' Folder part of the loaded path, joined directly to m_strLastFilename wherever a full path is
    ''' needed, so it must carry its own trailing separator; both fields are "" when nothing is
    ''' loaded.
    ''' </summary>
    Private m_strLastFolder As String = ""
    Private m_strLastFilename As String = ""
    ''' <summary>
    ''' Declared with upper bound 4, so it holds five entries (indices 0 to 4); the constructor
    ''' fills them with sample link targets that menuInsertLink_Click passes to the link dialog.
    ''' </summary>
    Private m_strCommands(4) As String
    ''' <summary>
    ''' True while the HTML source editor is active; it and m_bEditMode are each turned on by their
    ''' own menu item, and the context menu lets the user leave only the mode that is active.
    ''' </summary>
    Private m_bEditModeHTML As Boolean
    ''' <summary>
    ''' Index reported to MainForm.GraphicsControl when this pane is clicked; it stays -1 only until
    ''' the constructor stores the value passed in.
    ''' </summary>
    Private m_iPane As Integer = -1

    ''' <summary>
    ''' When nothing is loaded, both fields are "", so the result is an empty string rather than
    ''' Nothing; the Nothing check only matters if ParsePath leaves the filename unset.
    ''' </summary>
    Public Function GetLoadedFile() As String
        If m_strLastFilename Is Nothing Then
            Return Nothing
        End If
        Return m_strLastFolder & m_strLastFilename
    End Function

    Public Sub New(ByVal iPane As Integer)

        ' The five entries cover an absolute web address, a file URL and the three command forms
        ' that WebBrowser1_Navigating parses by splitting on colons.
        m_strCommands(0) = "http://www.vendor.example"
        m_strCommands(1) = "file:///myfile.html"
        m_strCommands(2) = "command:setslide:slidename"
        m_strCommands(3) = "command:nextslide"
        m_strCommands(4) = "command:prevslide"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The pane index must be stored before any click handler can run, because every click and
        ' mouse-down handler reports it.
        m_iPane = iPane

        ' Add any initialization after the InitializeComponent() call.
        TextControl1.Visible = False
        ' The pane starts in view mode: only the browser is visible, and SetEditMode later swaps
        ' visibility between these two groups.
        ButtonBar1.Visible = False
        RulerBar1.Visible = False
        StatusBar1.Visible = False

        ButtonBar1.Dock = DockStyle.Top
        RulerBar1.Dock = DockStyle.Top
        StatusBar1.Dock = DockStyle.Bottom
        TextControl1.Dock = DockStyle.Fill

        WebBrowser1.Dock = DockStyle.Fill
        WebBrowser1.Visible = True

        ' Linking the bars to TextControl1 lets them follow its selection and formatting once edit
        ' mode makes them visible.
        TextControl1.ButtonBar = ButtonBar1
        TextControl1.RulerBar = RulerBar1
        TextControl1.StatusBar = StatusBar1

        ' ClearText puts the placeholder text in the browser and also resets the loaded filename,
        ' so a new pane has no file.
        ClearText()

        ' This handler covers only the document that exists now; WebBrowser1_DocumentCompleted
        ' attaches it again to each document that loads later.
        Dim WebDoc As HtmlDocument = WebBrowser1.Document
        AddHandler WebDoc.Click, AddressOf WebDoc_Click
    End Sub

    Private Sub WebView_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' A null or empty name clears the path, which makes GetLoadedFile return "" and makes
    ''' SaveOrSaveAs treat the content as a new file.
    ''' </summary>
    Private Sub UpdateLoadedFileName(ByVal strFileName As String)

        If strFileName Is Nothing OrElse strFileName.Length < 1 Then
            m_strLastFolder = ""
            m_strLastFilename = ""
        Else
            ' The shared working folder is updated only for a real path, so clearing the pane
            ' keeps the last folder for the next open or save dialog and for WriteSettings.
            ParsePath(strFileName, m_strLastFolder, m_strLastFilename)
            m_strWorkingFolder = m_strLastFolder
        End If
    End Sub

    ''' <summary>
    ''' Returns True after a successful load or when an empty name starts a new file. Any runtime
    ''' error jumps to ErrorHandler, which shows a message and returns False, but the loaded
    ''' filename is still set to the path that failed.
    ''' </summary>
    Public Function LoadFile(ByRef strFilename As String, Optional ByRef iFilterIndex As Short = 1) As Boolean

        On Error GoTo ErrorHandler

        Dim strExt As String, dwFileType As TXTextControl.StreamType
        Dim bReadOnly As Boolean

        ' Any active edit mode is turned off first; each SetEdit call first offers to save the
        ' current content through SaveOrSaveAs before the new document replaces it.
        If m_bEditMode Then
            menuEdit.Checked = False
            SetEditMode(False)
        End If
        If m_bEditModeHTML Then
            menuEditHTML.Checked = False
            SetEditModeHTML(False)
        End If

        ' A null or empty name counts as a request for a new file: NewFile may offer a save and
        ' then clears the pane.
        If strFilename Is Nothing OrElse strFilename.Length < 1 Then
            NewFile()
            Return True
        End If

        'If it is editable then load in TextControl
        If m_bEditMode Then
            'Load in TextControl
            strExt = LCase(strFilename.Substring(strFilename.Length - 3, 3))
            ' Only the last three characters are compared, so both ".htm" and ".html" match here,
            ' as ".tx" does through its leading dot, and Option Compare Text makes the match
            ' ignore case.
            Select Case strExt
                Case "txt"
                    dwFileType = TXTextControl.StreamType.PlainText
                Case "htm", "tml"
                    dwFileType = TXTextControl.StreamType.HTMLFormat
                Case ".tx"
                    dwFileType = TXTextControl.StreamType.InternalUnicodeFormat
                Case "doc"
                    dwFileType = TXTextControl.StreamType.WordprocessingML
                Case "rtf"
                    dwFileType = TXTextControl.StreamType.RichTextFormat
                Case "xml"
                    dwFileType = TXTextControl.StreamType.XMLFormat
                Case "css"
                    dwFileType = TXTextControl.StreamType.CascadingStyleSheet
                Case "pdf"
                    dwFileType = TXTextControl.StreamType.AdobePDF
                Case Else
                    dwFileType = TXTextControl.StreamType.InternalFormat
            End Select

            Dim LoadSettings As New TXTextControl.LoadSettings()
            TextControl1.Load(strFilename, dwFileType, LoadSettings)
        Else
            ' In view mode, the name goes to the browser as a URI instead of being read by the
            ' editor.
            Dim strURL As String = strFilename
            WebBrowser1.ScriptErrorsSuppressed = True  'It needs to be here for the browser not to crash.
            Dim uriTarget As Uri = Nothing
            If Uri.TryCreate(strURL, UriKind.Absolute, uriTarget) Then
                WebBrowser1.Navigate(uriTarget)
            Else
                WebBrowser1.Navigate(New Uri("https://www." & strURL))
            End If
        End If

        ' The filename is recorded even though the browser's Navigating handler also records the
        ' URL it reports, so the loaded path is set once the call returns.
        LoadFile = True
        UpdateLoadedFileName(strFilename)
        Return LoadFile
ErrorHandler:
        ' Err.Description holds the message of whatever error caused the jump to this label.
        MsgBox("Unable to load " & strFilename & ".  " & Err.Description, MsgBoxStyle.OkOnly, Nothing)
        LoadFile = False
        UpdateLoadedFileName(strFilename)
        Return LoadFile
    End Function

    ''' <summary>
    ''' A save is offered only when an edit menu is checked; otherwise the current content is
    ''' discarded without asking.
    ''' </summary>
    Private Sub NewFile()

        If menuEdit.Checked OrElse menuEditHTML.Checked Then
            'Ask the user if he wants to save the current file
            If MsgBox("Would you like to save the current file first?", MsgBoxStyle.YesNo, "Save?") = MsgBoxResult.Yes Then
                ' The target is the loaded path rebuilt from its two fields.
                SaveFile(m_strLastFolder & m_strLastFilename)
            End If
        End If

        ClearText()
        UpdateLoadedFileName(Nothing)

    End Sub

    ''' <summary>
    ''' The dialog opens in the shared working folder, or in the process's current directory when
    ''' none has been recorded yet, with the last filename filled in. A file is loaded only when the
    ''' user confirms with OK.
    ''' </summary>
    Private Sub OpenFile()
        Dim Result As DialogResult
        OpenFileDialog1.RestoreDirectory = True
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

        Result = OpenFileDialog1.ShowDialog

        If Result = Windows.Forms.DialogResult.OK Then
            LoadFile(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the write completes; any exception shows a message and returns False, and
    ''' callers such as ShowSaveAndUpdate update the loaded name only on True.
    ''' </summary>
    Private Function SaveFile(strFilename As String) As Boolean

        Try
            Dim strExt As String = LCase(strFilename.Substring(strFilename.Length - 3, 3))
            Dim dwFileType As TXTextControl.StreamType


            Dim bReadOnly As Boolean
            Select Case strExt
                Case "txt"
                    dwFileType = TXTextControl.StreamType.PlainText
                Case "htm", "tml"
                    dwFileType = TXTextControl.StreamType.HTMLFormat
                Case ".tx"
                    dwFileType = TXTextControl.StreamType.InternalUnicodeFormat
                Case "doc"
                    dwFileType = TXTextControl.StreamType.WordprocessingML
                Case "rtf"
                    dwFileType = TXTextControl.StreamType.RichTextFormat
                Case "xml"
                    dwFileType = TXTextControl.StreamType.XMLFormat
                Case "css"
                    dwFileType = TXTextControl.StreamType.CascadingStyleSheet
                Case "pdf"
                    dwFileType = TXTextControl.StreamType.AdobePDF
                Case Else
                    dwFileType = TXTextControl.StreamType.InternalFormat
            End Select

            bReadOnly = False

            ' In HTML source mode, the RichTextBox text is written out as plain text, so the HTML
            ' the user typed is saved as it stands.
            If m_bEditModeHTML Then
                Dim sr As System.IO.StreamWriter = Nothing


                RichTextBox1.SaveFile(strFilename, RichTextBoxStreamType.PlainText)
            Else
                Dim saveSettings As New TXTextControl.SaveSettings()
                Dim strResult As String = Nothing
                ' In formatted mode, the document is always saved as an HTML string, whatever
                ' extension the chosen filename has.
                TextControl1.Save(strResult, TXTextControl.StringStreamType.HTMLFormat)

                Dim reader As New System.IO.StringReader(strResult)

                Using sw As New System.IO.StreamWriter(strFilename)
                Dim line As String
                ' The HTML is copied line by line so that any line containing a base tag can be
                ' dropped; the whole line is skipped, so other markup on the same line is lost
                ' too.
                While True
                    line = reader.ReadLine()
                    If line Is Nothing Then
                        Exit While
                    End If
                    'Skip the base tag
                    If (line.Contains("<base href")) Then
                    Else
                        sw.WriteLine(line)
                    End If
                End While

                End Using
            End If

            SaveFile = True
            Exit Function
        Catch ex As Exception
            MsgBox("Unable to save " & strFilename & ".  " & Err.Description, MsgBoxStyle.OkOnly, Nothing)
            SaveFile = False
        End Try


    End Function

    ''' <summary>
    ''' Resets all three views and the loaded filename. The about:blank navigation is not recorded
    ''' as a loaded file because WebBrowser1_Navigating skips that URL.
    ''' </summary>
    Private Sub ClearText()
        ' Clear Webbrowser
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.DocumentText = ""
        ' After the document is emptied, the hint text is written into it, so a blank pane tells
        ' the user how to start editing.
        WebBrowser1.Document.Write("[ Right-click to edit text ]")
        WebBrowser1.Refresh()

        ' Clear TextControl
        TextControl1.ResetContents()
        TextControl1.Text = ""

        RichTextBox1.Text = ""

        UpdateLoadedFileName(Nothing)
    End Sub


    ''' <summary>
    ''' Returns the resulting edit state, which menuEdit_Click uses as the menu's checked state; any
    ''' failure to enter edit mode restores the browser view and returns False.
    ''' </summary>
    Private Function SetEditMode(ByRef bEditable As Boolean) As Boolean

        If bEditable Then
            'DISABLE THE WEB VIEW
            WebBrowser1.Visible = False

            'ENABLE THE TEXT EDIT CONTROL
            TextControl1.Visible = True
            ButtonBar1.Visible = True
            RulerBar1.Visible = True
            StatusBar1.Visible = True

            ' With no file loaded, edit mode opens an empty editor; with a file, the file must
            ' exist and be writable before its content is loaded.
            If m_strLastFilename <> "" Then
                Dim strFilename As String = m_strLastFolder & m_strLastFilename
                If Not System.IO.File.Exists(strFilename) OrElse IsFileReadOnly(strFilename) Then
                    MsgBox("Can not edit file. It is read-only or does not exist.", MsgBoxStyle.OkOnly, Nothing)
                    m_bEditMode = False
                    TextControl1.Visible = False
                    ButtonBar1.Visible = False
                    RulerBar1.Visible = False
                    StatusBar1.Visible = False
                    WebBrowser1.Visible = True

                    SetEditMode = False
                    Exit Function
                End If
                Try
                    ' The editor loads from the browser's current URL path rather than from the
                    ' stored filename, with %20 turned back into spaces so that the path matches
                    ' the file on disk.
                    Dim strURL As String = WebBrowser1.Url.AbsolutePath
                    strURL = strURL.Replace("%20", " ")  'Made when content was moved to local server for performance
                    Dim LoadSettings As New TXTextControl.LoadSettings()
                    Dim strFolder As New System.Text.StringBuilder(1024)
                    ' Filename_GetDirectory fills the 1024-character buffer with the folder of the
                    ' page, which then becomes the base path so that relative links and images in
                    ' the page resolve from that folder.
                    EVaRT_dll_Declarations.Filename_GetDirectory(WebBrowser1.Url.AbsolutePath, strFolder)
                    Dim strBasePath As String = strFolder.ToString & "\.\"
                    strBasePath = strBasePath.Replace("%20", " ") 'Made when content was moved to local server for performance
                    LoadSettings.DocumentBasePath = strBasePath
                    TextControl1.Load(strURL, TXTextControl.StreamType.HTMLFormat, LoadSettings)
                Catch ex As Exception
                    TextControl1.Visible = False
                    ButtonBar1.Visible = False
                    RulerBar1.Visible = False
                    StatusBar1.Visible = False
                    WebBrowser1.Visible = True
                    m_bEditMode = False
                    menuEdit.Checked = False
                    SetStatusBarText("Error loading file for editing: " & ex.Message, True)
                    SetEditMode = False
                    Exit Function
                End Try
            End If
        Else
            ' Leaving edit mode always asks before saving; answering No for a never-saved file
            ' makes SaveOrSaveAs clear the pane.
            SaveOrSaveAs(True)  'Offer to save before leaving edit mode.
            'DISABLE THE TEXT EDIT CONTROL
            TextControl1.Visible = False
            ButtonBar1.Visible = False
            RulerBar1.Visible = False
            StatusBar1.Visible = False

            'ENABLE THE WEB VIEW
            WebBrowser1.Visible = True
            ' Navigating to the file again makes the browser show what was just saved, not the
            ' page as it was before editing.
            If m_strLastFilename <> "" Then
                WebBrowser1.Navigate(m_strLastFolder & m_strLastFilename)
            End If
        End If

        ' This line is reached only on success; the early exits above have already set the flag
        ' and the return value to False.
        m_bEditMode = bEditable
        Return m_bEditMode

    End Function

    ''' <summary>
    ''' Returns the resulting state for menuEditHTML.Checked. If an exception occurs, the message is
    ''' shown and the function falls through to the default False without changing m_bEditModeHTML.
    ''' </summary>
    Private Function SetEditModeHTML(ByRef bEdit As Boolean) As Boolean
        Try
            If bEdit Then
                If m_strLastFilename <> "" Then
                    Dim strFilename As String = m_strLastFolder & m_strLastFilename
                    If Not System.IO.File.Exists(strFilename) OrElse IsFileReadOnly(strFilename) Then
                        MsgBox("Can not edit file. It is read-only or does not exist.", MsgBoxStyle.OkOnly, Nothing)
                        m_bEditModeHTML = False
                        SetEditModeHTML = False
                        Exit Function
                    End If
                    ' The file is loaded as plain text, so the editor shows the raw HTML source
                    ' rather than the rendered page.
                    RichTextBox1.LoadFile(strFilename, RichTextBoxStreamType.PlainText)

                Else
                    ' With no file loaded, the source editor starts empty and the browser shows
                    ' the placeholder text.
                    ClearText()
                End If

                'ENABLE THE TEXT EDIT CONTROL

                SplitContainer1.Orientation = Orientation.Horizontal
                SplitContainer1.Dock = DockStyle.Fill
                SplitContainer1.SplitterDistance = 200
                SplitContainer1.Show()
                RichTextBox1.Parent = SplitContainer1.Panel1
                RichTextBox1.Dock = DockStyle.Fill
                RichTextBox1.Show()

                'MOVE THE WEB VIEW INTO THE PREVIEW PANE
                WebBrowser1.Parent = SplitContainer1.Panel2

            Else
                SaveOrSaveAs(True)  'Offer to save before leaving edit mode.

                'ENABLE THE WEB VIEW
                WebBrowser1.Parent = Me
                SplitContainer1.Hide()

                If m_strLastFilename <> "" Then
                    WebBrowser1.Navigate(m_strLastFolder & m_strLastFilename)
                End If
            End If

            m_bEditModeHTML = bEdit
            Return m_bEditModeHTML
        Catch ex As Exception
            MsgBox("Composer encountered an error while attempting to edit this document: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' With prompts False, a Yes answer is assumed, so the Save menu item writes without asking. A
    ''' file with no name goes through the Save As dialog; declining that prompt clears the pane and
    ''' loses its content.
    ''' </summary>
    Private Sub SaveOrSaveAs(prompts As Boolean)
        Dim result As MsgBoxResult
        If m_strLastFilename = "" Then
            'There is no file to save to, prompt to save as
            result = MsgBoxResult.Yes
            If (prompts) Then
                result = MsgBox("This is a new html file.  Do you wish to save it now?", MsgBoxStyle.YesNo, "Save new file?")
            End If
            If result = MsgBoxResult.Yes Then
                ShowSaveAndUpdate()
            Else
                ClearText()
            End If
        Else
            'This file has been saved, may need to update
            result = MsgBoxResult.Yes
            If (prompts) Then
                result = MsgBox("Do you wish to save this file", MsgBoxStyle.YesNo, Nothing)
            End If
            If result = MsgBoxResult.Yes Then
                SaveFile(m_strLastFolder & m_strLastFilename)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True whenever the user confirms the dialog, even if the write then fails; the loaded
    ''' filename changes only when SaveFile reports success.
    ''' </summary>
    Private Function ShowSaveAndUpdate() As Boolean

        ' The filter offers only HTML extensions, matching the HTML stream that SaveFile writes in
        ' formatted mode.
        SaveFileDialog1.Filter = "Hypertext (*.html)|*.htm;*.html"
        Dim Result As DialogResult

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
        SaveFileDialog1.Title = "Save File As..."
        Result = SaveFileDialog1.ShowDialog

        If Result = Windows.Forms.DialogResult.OK Then
            If SaveFile(SaveFileDialog1.FileName) Then
                UpdateLoadedFileName(SaveFileDialog1.FileName)
            End If
            Return True
        End If
        Return False
    End Function

    Private Sub WebBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ' OriginalString keeps the URL as it was requested, so the command text is read exactly as
        ' it was written in the link.
        Dim strURL As String = e.Url.OriginalString
        Try
            If IsCommand(strURL) Then
                'Respond to these commands here.
                Dim words() As String = strURL.Split(":")
                Select Case words(1)
                    Case "setslide"
                        MainForm.ctlMotionComposer.SetActiveSlide(words(2))
                    Case "nextslide"
                        MainForm.ctlMotionComposer.NextSlide()
                    Case "prevslide"
                        MainForm.ctlMotionComposer.PrevSlide()
                    ' "play" is handled here although it is not among the samples in
                    ' m_strCommands.
                    Case "play"
                        MainForm.ctlPostProcessDashBoard.PlayForward_HotKey()
                End Select

                ' Cancelling keeps the browser on the current page, so a command link acts like a
                ' button and never replaces the document.
                e.Cancel = True
            Else
                ' Don't cache about:blank.
                If Not strURL = "about:blank" Then
                    ' Each real navigation, including link clicks inside the page, becomes the
                    ' loaded file and also moves the shared working folder.
                    UpdateLoadedFileName(strURL)
                End If
                Return
            End If
        Catch ex As Exception
            MsgBox("Error navigating web browswer to " & strURL & ": " & ex.ToString, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub WebDoc_Click(sender As Object, e As HtmlElementEventArgs)
        MainForm.GraphicsControl.SetSelectedPaneIndex(m_iPane)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim WebDoc As HtmlDocument = WebBrowser1.Document
        If WebDoc IsNot Nothing Then
            ' Removing the handler before adding it means a document that raises DocumentCompleted
            ' more than once still gets only one Click subscription.
            RemoveHandler WebDoc.Click, AddressOf WebDoc_Click
            AddHandler WebDoc.Click, AddressOf WebDoc_Click
        End If
    End Sub

    Private Sub WebView_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        MainForm.GraphicsControl.SetSelectedPaneIndex(m_iPane)
    End Sub

    Private Sub TextControl1_MouseDown(sender As Object, e As MouseEventArgs) Handles TextControl1.MouseDown
        MainForm.GraphicsControl.SetSelectedPaneIndex(m_iPane)
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim menuItem As ToolStripItem
        ' In either edit mode, every item is enabled and then navigation, new and open are turned
        ' off. Only the active mode's edit item stays enabled, so the user can leave that mode but
        ' cannot jump into the other.
        If m_bEditMode OrElse m_bEditModeHTML Then
            For Each menuItem In ContextMenuStrip1.Items
                menuItem.Enabled = True
            Next
            'Disable menus that don't make sense
            menuNew.Enabled = False
            menuOpen.Enabled = False
            menuOpenURL.Enabled = False
            menuEdit.Enabled = m_bEditMode
            menuEditHTML.Enabled = m_bEditModeHTML
            menuForward.Enabled = False
            menuBack.Enabled = False
        Else
            ' In view mode, everything is disabled except new, open, open URL, the two edit
            ' toggles and refresh, so editing and save commands are unavailable.
            For Each menuItem In ContextMenuStrip1.Items
                menuItem.Enabled = False
            Next
            menuNew.Enabled = True
            menuOpen.Enabled = True
            menuOpenURL.Enabled = True
            menuEdit.Enabled = True
            menuEditHTML.Enabled = True
            menuRefresh.Enabled = True
        End If

        ' This check runs after both branches and can override them: when the loaded item is a URL
        ' or an image, both edit toggles are disabled.
        If IsUrl(GetLoadedFile()) OrElse IsImage(GetLoadedFile()) Then
            menuEdit.Enabled = False
            menuEditHTML.Enabled = False
        End If

    End Sub


    Private Sub menuEdit_Click(sender As Object, e As EventArgs) Handles menuEdit.Click
        ' Keyboard focus is taken or released only when SetEditMode actually changed the state, so
        ' a refused switch leaves focus where it was.
        Dim bPrevEdit As Boolean = menuEdit.Checked
        menuEdit.Checked = SetEditMode(Not menuEdit.Checked)
        If bPrevEdit <> menuEdit.Checked Then
            If menuEdit.Checked Then
                GetKeyboardFocus(Me)
            Else
                ReleaseKeyboardFocus()
            End If
        End If
    End Sub


    Private Sub menuEditHTML_Click(sender As Object, e As EventArgs) Handles menuEditHTML.Click
        Dim bPrevEdit As Boolean = menuEditHTML.Checked
        menuEditHTML.Checked = SetEditModeHTML(Not menuEditHTML.Checked)
        If bPrevEdit <> menuEditHTML.Checked Then
            If menuEditHTML.Checked Then
                GetKeyboardFocus(Me)
            Else
                ReleaseKeyboardFocus()
            End If
        End If
    End Sub

    Private Sub menuNew_Click(sender As Object, e As EventArgs) Handles menuNew.Click
        NewFile()
    End Sub

    Private Sub menuOpen_Click(sender As Object, e As EventArgs) Handles menuOpen.Click
        OpenFile()
    End Sub

    Private Sub menuOpenURL_Click(sender As Object, e As EventArgs) Handles menuOpenURL.Click
        ' A Nothing result skips the load; any other string, even one that is not a full URL, goes
        ' to LoadFile, which prefixes bare names.
        Dim strURL As String = StringInputDialog.LoadOrPop("Enter URL. Ex: http://www.vendor.example", "Open URL")

        If Not strURL Is Nothing Then
            LoadFile(strURL)
        End If

    End Sub

    ''' <summary>
    ''' Cut, copy, paste and delete all act on TextControl1 only, even when the HTML source editor
    ''' is active.
    ''' </summary>
    Private Sub menuCut_Click(sender As Object, e As System.EventArgs) Handles menuCut.Click
        TextControl1.Cut()
    End Sub

    Private Sub menuCopy_Click(sender As Object, e As System.EventArgs) Handles menuCopy.Click
        TextControl1.Copy()
    End Sub

    Private Sub menuPaste_Click(sender As Object, e As System.EventArgs) Handles menuPaste.Click
        TextControl1.Paste()
    End Sub

    Private Sub menuDelete_Click(sender As Object, e As System.EventArgs) Handles menuDelete.Click
        TextControl1.Clear()
    End Sub

    ''' <summary>
    ''' Recolours every hyperlink in the given control: blue and underlined when Highlight is True,
    ''' black with no underline otherwise. The user's selection is saved first and restored after
    ''' each link, so the caret ends where it started.
    ''' </summary>
    Private Sub HighlightHyperlinks(ByVal tx As TXTextControl.TextControl, ByVal Highlight As Boolean)

        Dim Start As Integer = tx.Selection.Start
        Dim Length As Integer = tx.Selection.Length
        Dim Field As TXTextControl.HypertextLink
        For Each Field In tx.HypertextLinks
            ' One is subtracted from each link's Start before it becomes the selection start; a
            ' link reported at 5 with length 4 is selected from position 4 for 4 characters.
            tx.Selection.Start = Field.Start - 1
            tx.Selection.Length = Field.Length

            If (Highlight) Then
                tx.Selection.ForeColor = Color.Blue
                tx.Selection.Underline = TXTextControl.FontUnderlineStyle.Single
            Else
                tx.Selection.ForeColor = Color.Black
                tx.Selection.Underline = TXTextControl.FontUnderlineStyle.None
            End If

            tx.Selection.Start = Start
            tx.Selection.Length = Length
        Next

    End Sub

    Private Sub menuInsertPicture_Click(sender As Object, e As System.EventArgs) Handles menuInsertPicture.Click
        Try
            ' The image is created with no file and added at the current position, aligned left.
            Dim image As New TXTextControl.Image()
            TextControl1.Images.Add(image, TXTextControl.HorizontalAlignment.Left)
        Catch ex As Exception
            MsgBox("Composer encountered an error while importing the image: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub menuInsertLink_Click(sender As Object, e As System.EventArgs) Handles menuInsertLink.Click
        Try
            Dim dlgCreateLink As New CreateLinkForm
            dlgCreateLink.SetCommands(m_strCommands)
            ' The dialog is pre-filled from the current context: the selected source text in HTML
            ' mode, otherwise the link at the caret (its text and target) or, when there is none,
            ' the selected text.
            If m_bEditModeHTML Then
                dlgCreateLink.strText = RichTextBox1.SelectedText
            Else
                Dim Link As TXTextControl.HypertextLink = TextControl1.HypertextLinks.GetItem

                If Not Link Is Nothing Then
                    dlgCreateLink.strText = Link.Text
                    dlgCreateLink.strLink = Link.Target
                Else
                    If TextControl1.Selection.Length > 0 Then
                        dlgCreateLink.strText = TextControl1.Selection.Text
                    End If
                End If
            End If

            dlgCreateLink.ShowDialog(Me)
            If Not dlgCreateLink.bCanceled Then 'If the user selected the OK button...

                ' An empty link text inserts nothing, but hyperlinks are still recoloured below.
                If Not dlgCreateLink.strText = "" Then
                    If m_bEditModeHTML Then
                        Dim strSelected As String = RichTextBox1.SelectedText
                        strSelected = dlgCreateLink.strText
                        ' In source mode, the link is written as raw markup over the selection;
                        ' text "Next" with link "command:nextslide" becomes <a
                        ' href="command:nextslide">Next</a>.
                        RichTextBox1.SelectedText = "<a href=""" & dlgCreateLink.strLink & """>" & dlgCreateLink.strText & "</a>"
                    Else
                        Dim Link As TXTextControl.HypertextLink = TextControl1.HypertextLinks.GetItem
                        If Link Is Nothing Then
                            'User just Inserted a brand new link
                            If (TextControl1.Selection.Length > 0) Then
                                ' Any selected text is removed first so that the new link takes
                                ' its place rather than being inserted next to it.
                                TextControl1.Clear()
                            End If
                            Dim Link2 As New TXTextControl.HypertextLink(dlgCreateLink.strText, dlgCreateLink.strLink)
                            TextControl1.HypertextLinks.Add(Link2)
                        Else
                            'User changed text or URL of an existing link
                            Link.Text = dlgCreateLink.strText
                            Link.Target = dlgCreateLink.strLink
                        End If
                    End If

                End If


                ' Recolouring runs after every confirmed dialog so that new or edited links show
                ' as links in the formatted editor.
                HighlightHyperlinks(TextControl1, True)
            End If
        Catch ex As Exception
            MsgBox("Composer encountered an error while inserting the hyperlink: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    Private Sub menuForward_Click(sender As Object, e As EventArgs) Handles menuForward.Click
        WebBrowser1.GoForward()
    End Sub

    Private Sub menuBack_Click(sender As Object, e As EventArgs) Handles menuBack.Click
        WebBrowser1.GoBack()
    End Sub

    Private Sub menuRefresh_Click(sender As Object, e As EventArgs) Handles menuRefresh.Click
        ' In source mode, refresh shows the unsaved text in the preview pane by handing it to the
        ' browser directly; in formatted edit mode, refresh does nothing.
        If (m_bEditModeHTML) Then
            WebBrowser1.DocumentText = RichTextBox1.Text
        Else
            If (Not m_bEditMode) Then
                WebBrowser1.Refresh(WebBrowserRefreshOption.Completely)
            End If
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        SaveOrSaveAs(False)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        ShowSaveAndUpdate()
    End Sub

    ''' <summary>
    ''' Keyboard focus is claimed only while the editor is in edit mode, but leaving the control
    ''' always releases it.
    ''' </summary>
    Private Sub TextControl1_Enter(sender As Object, e As System.EventArgs) Handles TextControl1.Enter
        If m_bEditMode Then
            GetKeyboardFocus(TextControl1)
        End If
    End Sub

    Private Sub TextControl1_Leave(sender As Object, e As System.EventArgs) Handles TextControl1.Leave
        ReleaseKeyboardFocus()
    End Sub

    Private Sub RichTextBox1_Enter(sender As Object, e As System.EventArgs) Handles RichTextBox1.Enter
        If m_bEditModeHTML Then
            GetKeyboardFocus(RichTextBox1)
        End If
    End Sub

    Private Sub RichTextBox1_Leave(sender As Object, e As System.EventArgs) Handles RichTextBox1.Leave
        ReleaseKeyboardFocus()
    End Sub

    'Standard reading/writing of settings for persistence.  These methods are static, and are
    'designed to be called from outside of the instance.
    Public Shared Sub ReadSettings(ByVal Reader As ConfigFileReader)
        Reader.EnterGroup("WebView")
        m_strWorkingFolder = Reader.ReadValue("WorkingFolder", "")
        Reader.ExitGroup()
    End Sub

    Public Shared Sub WriteSettings(ByVal Writer As ConfigFileWriter)
        Writer.BeginGroup("WebView")
        Writer.WriteValue("WorkingFolder", m_strWorkingFolder)
        Writer.EndGroup()
    End Sub

    Private Sub WebBrowser1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown
        ' The Static flag flips on each event, so only every second PreviewKeyDown (the 2nd, 4th
        ' and so on) is forwarded to MainForm_KeyDown.
        Static bBounce As Boolean = False
        If bBounce Then
            MainForm.MainForm_KeyDown(sender, New KeyEventArgs(e.KeyData))
        End If
        bBounce = Not bBounce
    End Sub
End Class
