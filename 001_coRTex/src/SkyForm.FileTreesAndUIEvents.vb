' Keeps three script trees (local, global and network) in step with folders on disk, and handles
' the form's file actions and UI setters. PopulateDirectoryNode fills a tree from *.sky files and
' subfolders. UpdateTree wraps it with a tag reset and pruning, and the FileSystemWatcher handlers
' call UpdateTree before refreshing highlighting, read-only state and open tabs. MouseDown stores
' the clicked tree in ScriptTreeContextMenu.Tag and enables menu items, and the New Folder, Copy,
' Paste and Delete handlers read that tree back, so MouseDown must run first. Under Option Compare
' Text, the = and <> string comparisons here ignore case.
Option Compare Text
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.Text.RegularExpressions
Imports System.Resources.ResourceReader
Imports System.Runtime.InteropServices.Marshal
Imports Alternet.Syntax
Imports Alternet.Editor
Imports SylaFen
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Text
Imports Alternet.Syntax.Parsers
Imports DevComponents.DotNetBar.Rendering

Partial Friend Class SkyForm
    Inherits SmartForm

    ' special note:
    ' tree nodes have the names of whatever is visible in the tree
    ' tree node tags have the full path (if any) of the item

    '
    ' sky function management
    '
#Region "Sky Function Management"

    ''' <summary>
    ''' Merges the *.sky files, and optionally the subfolders, of path into nodes, matching existing
    ''' nodes by Name so they are reused rather than duplicated. Files get image 0 and folders image
    ''' 1, and other handlers tell files from folders by that index. A folder recurses with
    ''' subdirectories always on, and each level is sorted afterwards.
    ''' </summary>
    Private Sub PopulateDirectoryNode(ByRef nodes As TreeNodeCollection, path As String, bIncludeSubDirectories As Boolean)
        Dim di As New DirectoryInfo(path)
        Dim fiNode As TreeNode
        ' Only the top-level call for the global folder matches here, because recursive calls pass
        ' subfolder paths, so the two hidden folder names are skipped only directly under the
        ' global root.
        Dim bIsGlobal As Boolean = path = m_strGlobalSkyFolder

        ' A missing folder empties the collection instead of throwing, so a deleted root leaves an
        ' empty tree.
        If Not (di.Exists) Then
            nodes.Clear()
            Return
        End If

        Dim files() As FileInfo = di.GetFiles("*.sky")
        For Each fi As FileInfo In files
            If nodes.Item(fi.Name) Is Nothing Then
                fiNode = New TreeNode(fi.Name)

                fiNode.Name = fi.Name
                fiNode.Tag = fi.FullName
                fiNode.ImageIndex = 0
                fiNode.SelectedImageIndex = 0
                nodes.Add(fiNode)
            Else
                ' A reused node only has its Tag rewritten, so every file still on disk ends up
                ' with a current full path whether or not its node is new.
                nodes(fi.Name).Tag = fi.FullName
            End If
        Next

        ' now do the subdirectories
        If bIncludeSubDirectories Then
            Dim subdirs() As DirectoryInfo = di.GetDirectories()
            For Each subdir As DirectoryInfo In subdirs
                'don't show these...
                If bIsGlobal Then
                    If subdir.Name = "CopyPerProject" Then Continue For
                    If subdir.Name = "SkyDocs" Then Continue For
                End If

                If nodes.Item(subdir.Name) Is Nothing Then
                    fiNode = New TreeNode(subdir.Name)
                    fiNode.Name = subdir.Name
                    fiNode.ImageIndex = 1
                    fiNode.SelectedImageIndex = 1
                    nodes.Add(fiNode)
                Else
                    fiNode = nodes.Item(subdir.Name)
                End If

                ' The Tag is set for new and reused folder nodes alike, before recursing into the
                ' same node's children.
                fiNode.Tag = subdir.FullName
                PopulateDirectoryNode(fiNode.Nodes, subdir.FullName, True)
            Next
        End If

        ' now sort the nodes
        SortNodes(nodes)
    End Sub

    ''' <summary>
    ''' Rebuilds a tree for a root folder. A null tree is ignored, and an empty path clears and
    ''' disables the tree. Otherwise the root is kept in tree.Tag, where the context-menu handlers
    ''' later read it as the default target folder.
    ''' </summary>
    Private Sub UpdateTree(ByRef tree As TreeView, path As String, bIncludeSubDirectories As Boolean)
        If tree Is Nothing Then Return

        If path = "" Then
            tree.Nodes.Clear()
            tree.Enabled = False
            Return
        End If

        tree.Tag = path

        Dim i As Integer
        ' Tags are reset before repopulating, and PopulateDirectoryNode then writes a Tag on every
        ' node that still matches a file or folder, so the pruning pass below runs on refreshed
        ' tags.
        ClearTreeNodeTags(tree.Nodes)
        PopulateDirectoryNode(tree.Nodes, path, bIncludeSubDirectories)

        ' make sure to end up with no stale items
        For i = 0 To (tree.Nodes.Count - 1)
            ' The prune pass runs once per top-level node, on the whole collection each time.
            DeleteStaleNodes(tree.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Renames are also handled by the matching _Notified handler, because each Handles list there
    ''' includes Renamed, so both run on a rename. The local tree is rooted at the current directory
    ''' and never shows subfolders.
    ''' </summary>
    Private Sub FileRenamedHandler(sender As Object, e As RenamedEventArgs) Handles _
        FileSystemWatcher_Local.Renamed, FileSystemWatcher_Global.Renamed, FileSystemWatcher_Network.Renamed
        If sender Is FileSystemWatcher_Global Then
            UpdateTree(SkyFilesGlobalTreeView, FileSystemWatcher_Global.Path, True)
        ElseIf sender Is FileSystemWatcher_Network Then
            UpdateTree(SkyFilesNetworkTreeView, FileSystemWatcher_Network.Path, True)
        ElseIf sender Is FileSystemWatcher_Local Then
            UpdateTree(SkyFilesTreeView, CurDir(), False)
        End If

        HighlightSkyList()

        ConfigureEditorReadonly()
    End Sub

    ''' <summary>
    ''' Any change in the watched local folder rebuilds the local tree from the current directory,
    ''' then closes tabs whose files no longer exist.
    ''' </summary>
    Private Sub FileSystemWatcher_Local_Notified(sender As Object, e As FileSystemEventArgs) Handles _
        FileSystemWatcher_Local.Created, FileSystemWatcher_Local.Deleted, FileSystemWatcher_Local.Changed, FileSystemWatcher_Local.Renamed
        UpdateTree(SkyFilesTreeView, CurDir(), False)
        HighlightSkyList()

        ConfigureEditorReadonly()

        UpdateLoadedDocumentsForFileSystemChange()
    End Sub

    ''' <summary>
    ''' Same refresh as the local handler, but the root comes from the watcher's Path and subfolders
    ''' are included.
    ''' </summary>
    Private Sub FileSystemWatcher_Global_Notified(sender As Object, e As FileSystemEventArgs) Handles _
        FileSystemWatcher_Global.Created, FileSystemWatcher_Global.Deleted, FileSystemWatcher_Global.Changed, FileSystemWatcher_Global.Renamed
        UpdateTree(SkyFilesGlobalTreeView, FileSystemWatcher_Global.Path, True)
        HighlightSkyList()

        ConfigureEditorReadonly()
        UpdateLoadedDocumentsForFileSystemChange()
    End Sub

    Private Sub FileSystemWatcher_Network_Notified(sender As Object, e As FileSystemEventArgs) Handles _
        FileSystemWatcher_Network.Created, FileSystemWatcher_Network.Deleted, FileSystemWatcher_Network.Changed, FileSystemWatcher_Network.Renamed
        UpdateTree(SkyFilesNetworkTreeView, FileSystemWatcher_Network.Path, True)
        HighlightSkyList()

        ConfigureEditorReadonly()
        UpdateLoadedDocumentsForFileSystemChange()
    End Sub

    ''' <summary>
    ''' Closes the tab of each open script whose file is no longer on disk. Untitled editors have an
    ''' empty LoadedFileName and are left alone. Editor index i and tab index i are treated as the
    ''' same document.
    ''' </summary>
    Private Sub UpdateLoadedDocumentsForFileSystemChange()
        Dim i As Integer, sPath As String
        Dim numScripts As Integer
        Dim bRemoved As Boolean = False
        Dim syntaxEditor As SkyEditor

        'update the number of open scripts
        numScripts = GetNumberOfLoadedScripts()

        'if any scripts we have open do not exist on the disk, then 
        'close their tabs
        For i = numScripts - 1 To 0 Step -1
            syntaxEditor = GetEditorByIndex(i)
            sPath = syntaxEditor.LoadedFileName
            If StrLen(sPath) > 0 Then
                ' Path symbols are removed before the existence check, so a stored name with
                ' symbols is tested against its real location.
                sPath = GlobalScope.RemovePathSymbols(sPath)
                If File.Exists(sPath) = False Then
                    m_DocumentTabs.Tabs.Remove(m_DocumentTabs.Tabs.Item(i))
                    bRemoved = True
                End If
            End If
        Next

        ' The first tab is selected after a file-system change only when a tab was removed.
        If bRemoved AndAlso (m_DocumentTabs.Tabs.Count > 0) Then
            m_DocumentTabs.SelectedTabIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' Runs before the context menu opens, so it sets the menu's enabled state for the node under
    ''' the mouse. The local tree cannot get new folders because it never shows subfolders. Copy is
    ''' offered for .sky nodes only, and Delete only when the file is not read-only.
    ''' </summary>
    Private Sub ScriptsTreeView_MouseDown(sender As Object, e As MouseEventArgs) Handles _
        SkyFilesTreeView.MouseDown, SkyFilesGlobalTreeView.MouseDown, SkyFilesNetworkTreeView.MouseDown
        Dim tree As TreeView

        If (Not (TypeOf (sender) Is TreeView)) Then
            Return
        End If

        tree = CType(sender, TreeView)

        Dim info As TreeViewHitTestInfo = tree.HitTest(e.X, e.Y)

        If tree.Equals(SkyFilesTreeView) Then
            NewFolderToolStripMenuItem.Enabled = False
        Else
            NewFolderToolStripMenuItem.Enabled = True
        End If

        ' A right click also selects the node under the mouse, or clears the selection on empty
        ' space, because the menu handlers act on SelectedNode.
        tree.SelectedNode = info.Node

        CopyToolStripMenuItem.Enabled = False
        DeleteToolStripMenuItem.Enabled = False

        If Not (info.Node Is Nothing) Then
            If info.Node.Text.EndsWith(".sky") Then
                CopyToolStripMenuItem.Enabled = True

                ' Not flips every attribute bit before masking, so the result is nonzero only when
                ' the ReadOnly bit is clear.
                If (Not File.GetAttributes(CStr(info.Node.Tag)) And FileAttributes.ReadOnly) <> 0 Then
                    DeleteToolStripMenuItem.Enabled = True
                End If
            End If
        End If

        PasteToolStripMenuItem.Enabled = (m_strCopyFilePath <> "")

        ' The menu handlers get their tree from this Tag, and the drag code gets it from
        ' m_DragStartedBy.
        ScriptTreeContextMenu.Tag = tree
        m_DragStartedBy = tree
    End Sub

    ''' <summary>
    ''' A left click on a .sky node loads it from the full path in the node's Tag. If one-touch
    ''' execution is checked, it also runs the script right after loading. Folder nodes and empty
    ''' space only change the selection.
    ''' </summary>
    Private Sub ScriptsTreeView_MouseClick(sender As Object, e As MouseEventArgs) Handles _
        SkyFilesTreeView.MouseClick, SkyFilesGlobalTreeView.MouseClick, SkyFilesNetworkTreeView.MouseClick
        Dim tree As TreeView

        If (Not (TypeOf (sender) Is TreeView)) Then
            Return
        End If

        tree = CType(sender, TreeView)

        Dim info As TreeViewHitTestInfo = tree.HitTest(e.X, e.Y)

        Dim inode As TreeNode = info.Node
        If (inode Is Nothing) Then
            tree.SelectedNode = Nothing
            Return
        End If

        Dim scrName As String = inode.Name
        If (Not scrName.EndsWith(".sky")) Then Return

        Dim scrPath As String = inode.Tag.ToString()

        'just too much work to rewrite all these fucntions to takes args first ref's and inputs and outputs....
        LoadScript(scrPath)

        If OneTouchExecutionToolStripMenuItem.Checked Then
            RunScript()
            Msg.Text = scrName & "     Load and run"
        Else
            Msg.Text = scrName & "     Loaded"
        End If


    End Sub

    ''' <summary>
    ''' Asks for a name and creates the folder next to the selected file, inside the selected
    ''' folder, or under the tree root when nothing is selected. All three trees are then rebuilt
    ''' from their stored roots.
    ''' </summary>
    Private Sub NewFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewFolderToolStripMenuItem.Click
        Dim fi As FileInfo = Nothing
        Dim strNewDir As String
        Dim inode As TreeNode
        Dim tree As TreeView

        strNewDir = ""
        If (TypeOf (ScriptTreeContextMenu.Tag) Is TreeView) Then
            tree = CType(ScriptTreeContextMenu.Tag, TreeView)
            inode = tree.SelectedNode
            strNewDir = InputBox("New Folder Name?", "New Folder")

            If Not (inode Is Nothing) Then
                ' SelectedImageIndex 0 marks a file node, so the new folder goes in that file's
                ' directory. For example, a file tagged C:\g\a.sky with name New gives C:\g\New.
                If inode.SelectedImageIndex = 0 Then
                    fi = New FileInfo(CStr(inode.Tag))
                    strNewDir = fi.Directory.FullName & "\" & strNewDir
                Else
                    strNewDir = CStr(inode.Tag + "\" + strNewDir)
                End If
            Else
                strNewDir = CStr(tree.Tag + "\" + strNewDir)
            End If

            If (strNewDir <> "") Then
                Directory.CreateDirectory(strNewDir)

                If (tree.Equals(SkyFilesTreeView)) Then
                    UpdateTree(tree, CStr(tree.Tag), False)
                Else
                    UpdateTree(tree, CStr(tree.Tag), True)
                End If
            End If

            UpdateTree(SkyFilesTreeView, CStr(SkyFilesTreeView.Tag), False)
            UpdateTree(SkyFilesGlobalTreeView, CStr(SkyFilesGlobalTreeView.Tag), True)
            UpdateTree(SkyFilesNetworkTreeView, CStr(SkyFilesNetworkTreeView.Tag), True)
        End If
    End Sub

    ''' <summary>
    ''' Remembers the selected node's full path for a later paste. Nothing selected clears the
    ''' clipboard path, which disables Paste on the next MouseDown.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        If (TypeOf (ScriptTreeContextMenu.Tag) Is TreeView) Then
            Dim tree As TreeView = CType(ScriptTreeContextMenu.Tag, TreeView)

            Dim node As TreeNode = tree.SelectedNode
            If Not (node Is Nothing) Then
                m_strCopyFilePath = CStr(node.Tag)
            Else
                m_strCopyFilePath = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the remembered file into the folder implied by the selection and keeps its file name.
    ''' A folder node is the target itself. A file node means its parent folder, or the tree root
    ''' for a top-level file. No selection means the tree root.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        If (TypeOf (ScriptTreeContextMenu.Tag) Is TreeView) Then
            If m_strCopyFilePath = "" Then Return
            Dim tree As TreeView = CType(ScriptTreeContextMenu.Tag, TreeView)
            Dim node As TreeNode = tree.SelectedNode

            'determine the path to paste the file in
            Dim strDestDir As String = ""
            ' Takes the text after the last backslash. For example, C:\g\sub\x.sky gives x.sky,
            ' and a path with no backslash is used whole.
            Dim strFileName As String = m_strCopyFilePath.Substring(m_strCopyFilePath.LastIndexOf("\") + 1)
            If Not (node Is Nothing) Then
                If node.SelectedImageIndex = 1 Then
                    strDestDir = CStr(node.Tag)
                Else
                    If node.Parent Is Nothing Then
                        strDestDir = CStr(tree.Tag)
                    Else
                        strDestDir = CStr(node.Parent.Tag)
                    End If
                End If
            Else
                strDestDir = CStr(tree.Tag)
            End If

            If (strDestDir = "") Then
                Return
            End If

            Dim strDestFile As String = strDestDir & "\" & strFileName

            'if the destination file = source file, leave now
            If (Not (m_strCopyFilePath = strDestFile)) Then

                ' warn if a destination file exists
                If File.Exists(strDestFile) = True Then
                    Dim fi As New FileInfo(strDestFile)

                    ' A read-only destination is refused outright. Any other existing file is
                    ' overwritten only after the user confirms with OK.
                    If (fi.Attributes And FileAttributes.ReadOnly) <> 0 Then
                        GlobalScope.MsgBox("File is read-only and cannot be copied over", MsgBoxStyle.OkOnly, Nothing)
                        Return
                    Else
                        If (GlobalScope.MsgBox("Do you wish to overwrite the existing file?", MsgBoxStyle.OkCancel, Nothing) = MsgBoxResult.Cancel) Then
                            Return
                        End If
                    End If
                End If

                'it not, it's ok to paste this over
                File.Copy(m_strCopyFilePath, strDestFile, True)
            End If
        End If
    End Sub
    '
#End Region



    '
    ' toolbar button
    '
#Region "UI Control Events"

    Private Sub btnClearOutput_Click(sender As Object, e As EventArgs) Handles ToolMarMain_ClearOutput.Click
        OutputText.Clear()
    End Sub

    Private Sub TreeView_DragLeave(sender As Object, e As EventArgs) Handles SkyFilesTreeView.DragLeave, SkyFilesGlobalTreeView.DragLeave, SkyFilesNetworkTreeView.DragLeave
        m_DragEntered = False
    End Sub

    ''' <summary>
    ''' Deletes the selected file after an OK/Cancel prompt and refuses read-only files. The same
    ''' bit test as in MouseDown is nonzero only for files without the ReadOnly bit.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If (TypeOf (ScriptTreeContextMenu.Tag) Is TreeView) Then
            Dim tree As TreeView = CType(ScriptTreeContextMenu.Tag, TreeView)
            Dim node As TreeNode = tree.SelectedNode
            If Not (node Is Nothing) Then
                If (Not File.GetAttributes(node.Tag.ToString()) And FileAttributes.ReadOnly) <> 0 Then
                    If (GlobalScope.MsgBox("Delete " & node.Tag.ToString() & "?", MsgBoxStyle.OkCancel, Nothing) = MsgBoxResult.Cancel) Then Return
                Else
                    GlobalScope.MsgBox("Cannot delete this read-only file", MsgBoxStyle.OkOnly, Nothing)
                    Return
                End If

                File.Delete(CStr(node.Tag))
            End If
        End If
    End Sub

    '
    ' sky function documenter
    '

    Private Sub SaveHelp_Button_Click(sender As Object, e As EventArgs) Handles SaveHelp_Button.Click
        ' Writes the output box's contents to the function documentation file path kept on the
        ' form.
        OutputText.SaveFile(m_strSkyFunctionDocFile)
    End Sub

    '
    ' sky popup management
    '

    '
    ' show local, global and my sky checkbox handlers
    '

    Private Sub mnuShowLocal_CheckedChanged(sender As Object, e As EventArgs) Handles mnuShowLocal.CheckedChanged
        ' Row 0 of PanelLeft holds the local scripts, row 1 the global ones and row 2 the network
        ' ones, and each menu toggle shows or hides its row.
        UpdateScriptGroup(0, PanelLocalSky, mnuShowLocal.Checked)
    End Sub

    Private Sub mnuShowGlobal_CheckedChanged(sender As Object, e As EventArgs) Handles mnuShowGlobal.CheckedChanged
        UpdateScriptGroup(1, PanelGlobalSky, mnuShowGlobal.Checked)
    End Sub

    Private Sub mnuShowMy_CheckedChanged(sender As Object, e As EventArgs) Handles mnuShowMy.CheckedChanged
        UpdateScriptGroup(2, PanelNetworkSky, mnuShowMy.Checked)
    End Sub

    ''' <summary>
    ''' A shown row is sized as a percentage and a hidden row as zero absolute pixels. Percent rows
    ''' split the remaining height by their ratios, so hiding one row lets the other two share the
    ''' space evenly.
    ''' </summary>
    Private Sub UpdateScriptGroup(iGroup As Integer, Panel As Control, bShow As Boolean)
        If bShow = True Then
            PanelLeft.RowStyles.Item(iGroup).SizeType = SizeType.Percent
            PanelLeft.RowStyles.Item(iGroup).Height = 0.33333334F
        Else
            PanelLeft.RowStyles.Item(iGroup).SizeType = SizeType.Absolute
            PanelLeft.RowStyles.Item(iGroup).Height = 0
        End If
        Panel.Visible = bShow
    End Sub

    ''' <summary>
    ''' Each line is appended after a newline, and the caret is then moved to the end and scrolled
    ''' to, so the latest line stays in view.
    ''' </summary>
    Public Sub Message(strLine As String)
        OutputText.AppendText(vbNewLine & strLine)
        OutputText.SelectionStart = OutputText.Text.Length
        OutputText.ScrollToCaret()
    End Sub

    Public Sub SetStatusBarPanelText(txt As String)
        Msg.Text = txt
    End Sub


    Public Sub SetStatusBarText(txt As String)
        sbr.Text = txt
    End Sub

    ''' <summary>
    ''' Only sizes 5 through 99 are applied, and others are ignored without notice. A new Font keeps
    ''' the current family and style, because Font objects cannot be changed in place.
    ''' </summary>
    Public Sub SetPopupFontSize(iSize As Int32)
        If (iSize > 4) And (iSize < 100) Then
            m_SkyPopup.lblText.Font = New Font(m_SkyPopup.lblText.Font.FontFamily, iSize, m_SkyPopup.lblText.Font.Style)
        End If
    End Sub

    Public Sub SetPopupText(text As String)
        m_SkyPopup.lblText.Text = text
    End Sub

    Public Sub SetPopupTextColor(R As Integer, G As Integer, B As Integer)
        m_SkyPopup.lblText.ForeColor = Color.FromArgb(R, G, B)
    End Sub

    ''' <summary>
    ''' A channel of -1 keeps the panel's current value. For example, SetPopupColor(-1, 0, 255)
    ''' keeps red and sets green 0 and blue 255. Other values outside 0 to 255 make Color.FromArgb
    ''' throw.
    ''' </summary>
    Public Sub SetPopupColor(R As Integer, G As Integer, B As Integer)
        'Set value to default if it is not specified
        R = CInt(IIf(R = -1, m_SkyPopup.Panel1.BackColor.R, R))
        G = CInt(IIf(G = -1, m_SkyPopup.Panel1.BackColor.G, G))
        B = CInt(IIf(B = -1, m_SkyPopup.Panel1.BackColor.B, B))

        m_SkyPopup.Panel1.BackColor = Color.FromArgb(R, G, B)
    End Sub

    Public Sub SetPopupVisible(V As Boolean)
        m_SkyPopup.Visible = V
    End Sub


    Public Sub SetSkyPaneFontSize(iSize As Int32)
        If (iSize > 4) And (iSize < 100) Then
            g_SkyFeedbackPane.lblText.Font = New Font(g_SkyFeedbackPane.lblText.Font.FontFamily, iSize, g_SkyFeedbackPane.lblText.Font.Style)
        End If
    End Sub

    ''' <summary>
    ''' Appends rather than replaces, starting with a newline even when the label is empty, and then
    ''' scrolls the pane to its maximum so the newest text shows.
    ''' </summary>
    Public Sub SetSkyPaneText(text As String)
        g_SkyFeedbackPane.lblText.Text &= Environment.NewLine & text
        g_SkyFeedbackPane.VerticalScroll.Value = g_SkyFeedbackPane.VerticalScroll.Maximum
    End Sub

    Public Sub ClearSkyPaneText()
        g_SkyFeedbackPane.lblText.Text = ""
    End Sub

    ''' <summary>
    ''' Out-of-range channels are reported through frmSky.Message and leave the color unchanged, so
    ''' Color.FromArgb never sees an invalid value here.
    ''' </summary>
    Public Sub SetSkyPaneTextColor(R As Integer, G As Integer, B As Integer)
        If ((R > 255) Or (G > 255) Or (B > 255)) Then
            frmSky.Message("SkyFeedbackPaneTextColor: values must be between 0 and 255.")
            Return
        End If
        If ((R < 0) Or (G < 0) Or (B < 0)) Then
            frmSky.Message("SkyFeedbackPaneTextColor: values must be between 0 and 255.")
            Return
        End If

        g_SkyFeedbackPane.lblText.ForeColor = Color.FromArgb(R, G, B)
    End Sub

    ''' <summary>
    ''' This check accepts -1, unlike the text-color setter. A channel of -1 then keeps the current
    ''' background value, so (-1, -1, 0) only changes blue.
    ''' </summary>
    Public Sub SetSkyPaneColor(R As Integer, G As Integer, B As Integer)
        If ((R > 255) Or (G > 255) Or (B > 255)) Then
            frmSky.Message("SkyFeedbackPaneColor: values must be between 0 and 255.")
            Return
        End If
        If ((R < -1) Or (G < -1) Or (B < -1)) Then
            frmSky.Message("SkyFeedbackPaneColor: values must be between 0 and 255.")
            Return
        End If
        'Set value to default if it is not specified
        R = CInt(IIf(R = -1, g_SkyFeedbackPane.BackColor.R, R))
        G = CInt(IIf(G = -1, g_SkyFeedbackPane.BackColor.G, G))
        B = CInt(IIf(B = -1, g_SkyFeedbackPane.BackColor.B, B))

        g_SkyFeedbackPane.BackColor = Color.FromArgb(R, G, B)
    End Sub

    Public Sub WriteToStatusBarLog(txt As String)
        ' Forwards to the main form's status bar with the extra flag set to True.
        My.Forms.MainForm.SetStatusBarText(txt, True)
    End Sub


#End Region

    '
    ' some API's we can get away with exposing
    '

    Public Function GetSkyFilesNodes() As TreeNodeCollection
        ' These return the live node collections, so callers see later rebuilds and any changes
        ' they make show in the trees.
        Return SkyFilesTreeView.Nodes
    End Function

    Public Function GetSkyFilesGlobalNodes() As TreeNodeCollection
        Return SkyFilesGlobalTreeView.Nodes
    End Function

    Public Function GetSkyFilesNetworkNodes() As TreeNodeCollection
        Return SkyFilesNetworkTreeView.Nodes
    End Function

    '
    '	Methods to update the status bar panels
    '
    Private Sub InputText_SelectionChanged(sender As Object, e As EventArgs)
        'ToLine And ToColumn have exceptions when nothing is loaded
        FillLineColumn()
    End Sub

    ''' <summary>
    ''' Clears both line and column panels instead of filling them with a position.
    ''' </summary>
    Private Sub FillLineColumn()
        sbLine.Text = ""
        sbColumn.Text = ""
    End Sub

    Private Sub SkyForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Hiding the form gives each dirty script a chance to be saved.
        If Visible = False Then
            CheckDirtySaveAll()
        End If
    End Sub

    ''' <summary>
    ''' When another tab becomes active, the node for its file is selected in whichever trees
    ''' contain it. The other trees get no selection, because FindScriptNode returns Nothing for
    ''' them.
    ''' </summary>
    Private Sub m_DocumentTabs_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles m_DocumentTabs.SelectedTabChanged
        Dim syntaxEditor As SkyEditor = GetSelectedEditor()
        If syntaxEditor Is Nothing Then Return

        'updating the selection in the launch pad is a little tricky. We need to see if we can find the needed item...
        SkyFilesTreeView.SelectedNode = Nothing
        SkyFilesGlobalTreeView.SelectedNode = Nothing
        SkyFilesNetworkTreeView.SelectedNode = Nothing


        SkyFilesTreeView.SelectedNode = FindScriptNode(SkyFilesTreeView.Nodes, syntaxEditor.LoadedFileName)
        SkyFilesGlobalTreeView.SelectedNode = FindScriptNode(SkyFilesGlobalTreeView.Nodes, syntaxEditor.LoadedFileName)
        SkyFilesNetworkTreeView.SelectedNode = FindScriptNode(SkyFilesNetworkTreeView.Nodes, syntaxEditor.LoadedFileName)

    End Sub

    ''' <summary>
    ''' Searches depth-first for the first node whose Tag path equals FileName, ignoring case. A
    ''' node without a Tag is skipped together with its children.
    ''' </summary>
    Private Function FindScriptNode(ScriptTreeNodes As TreeNodeCollection, FileName As String) As TreeNode
        For Each thisNode As TreeNode In ScriptTreeNodes
            If Not thisNode.Tag Is Nothing Then
                Dim thisNodePath As String = CStr(thisNode.Tag)
                If 0 = String.Compare(FileName, thisNodePath, True) Then
                    Return thisNode
                Else
                    Dim foundNode As TreeNode = FindScriptNode(thisNode.Nodes, FileName)
                    If Not foundNode Is Nothing Then Return foundNode
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Asks to save a dirty editor before closing. Cancel vetoes the close. Otherwise the
    ''' function-click handler is detached so the closing editor stops calling into the form.
    ''' </summary>
    Private Sub m_DocumentTabs_TabItemClose(sender As Object, e As DevComponents.DotNetBar.TabStripActionEventArgs) Handles m_DocumentTabs.TabItemClose
        If e.TabItem Is Nothing Then Return
        Dim syntaxEditor As SkyEditor = TryCast(e.TabItem.AttachedControl, SkyEditor)
        If syntaxEditor Is Nothing Then Return

        If syntaxEditor.CheckDirtySave(True) = MsgBoxResult.Cancel Then
            e.Cancel = True
            Return
        End If

        RemoveHandler syntaxEditor.SkyFunctionClicked, AddressOf SkyFunctionClicked
    End Sub

    ''' <summary>
    ''' Sets a tab's icon and caption from its editor's file. An unnamed file shows
    ''' &lt;untitled&gt;. The network folder is checked before the global one, so a file under both
    ''' shows the star and a name relative to the network folder.
    ''' </summary>
    Private Sub RefreshTab(Tab As DevComponents.DotNetBar.TabItem)
        Dim syntaxEditor As SkyEditor = CType(Tab.AttachedControl, SkyEditor)
        Dim sPath As String = syntaxEditor.LoadedFileName
        Dim sFullPath As String = sPath
        If StrLen(sFullPath) = 0 Then
            Tab.Image = Nothing
            Tab.Text = "<untitled>"
        Else
            sFullPath = MakeAbsolute(RemovePathSymbols(sPath))
            If (StrLen(m_strNetworkSkyFolder) > 0) AndAlso sFullPath.StartsWith(m_strNetworkSkyFolder) Then
                Tab.Image = My.Resources.star16
                Tab.Text = MakeRelativeTo(sFullPath, m_strNetworkSkyFolder)
            ElseIf (StrLen(m_strGlobalSkyFolder) > 0) AndAlso sFullPath.StartsWith(m_strGlobalSkyFolder) Then
                Tab.Image = My.Resources.globe16
                Tab.Text = MakeRelativeTo(sFullPath, m_strGlobalSkyFolder)
            Else
                Tab.Image = Nothing
                Tab.Text = MakeRelative(sFullPath)
            End If
        End If
    End Sub

#Region "Object Acces For other partial classes"

#End Region

    ''' <summary>
    ''' Keeps the bottom panel at least 60 pixels shorter than the middle panel. For example, a
    ''' middle height of 500 caps the bottom at 440. Minimized windows are skipped because their
    ''' sizes collapse.
    ''' </summary>
    Private Sub PanelMiddle_SizeChanged(sender As Object, e As EventArgs) Handles PanelMiddle.SizeChanged
        If Me.WindowState = FormWindowState.Minimized Then Return
        'prevent the popup to make the group as high as the main tabs
        If Me.PanelMiddleBottom.Height > (Me.PanelMiddle.Height - 60) Then
            Me.PanelMiddleBottom.Height = (Me.PanelMiddle.Height - 60)
        End If
    End Sub

    ''' <summary>
    ''' The same cap is applied when the bottom panel itself is resized, so neither resize path can
    ''' break the limit.
    ''' </summary>
    Private Sub PanelMiddleBottom_SizeChanged(sender As Object, e As EventArgs) Handles PanelMiddleBottom.SizeChanged
        If Me.WindowState = FormWindowState.Minimized Then Return
        'prevent the popup to make the group as high as the main tabs
        If Me.PanelMiddleBottom.Height > (Me.PanelMiddle.Height - 60) Then
            Me.PanelMiddleBottom.Height = (Me.PanelMiddle.Height - 60)
        End If
    End Sub

    Private Sub ToolBarMain_PrintScript_Click(sender As Object, e As EventArgs) Handles ToolBarMain_PrintScript.Click
        Dim selectedEditor As SkyEditor = GetSelectedEditor()
        If Not selectedEditor Is Nothing Then
            selectedEditor.Print()
        End If
    End Sub

    ''' <summary>
    ''' The constructor leaves AssignPriority at the structure default of 0, so callers must set it
    ''' afterwards if they need another value.
    ''' </summary>
    Public Structure NodeMaster
        Public VisibleName As String
        Public FunctionSearchString As String
        Public Condition As SearchCondition
        Public AssignPriority As Integer

        Public Sub New(sName As String, sSearch As String, cSearch As SearchCondition)
            VisibleName = sName
            FunctionSearchString = sSearch
            Condition = cSearch
        End Sub
    End Structure

    ''' <summary>
    ''' The values are fixed integers, so code that stores or compares them as numbers stays valid
    ''' only if they are not renumbered.
    ''' </summary>
    Public Enum SearchCondition As Integer
        NOT_AT_START = 0
        START_OF_NAME = 1
        ANYWHERE = 2
        NOWHERE = 3
        END_OF_NAME = 4
    End Enum

End Class
