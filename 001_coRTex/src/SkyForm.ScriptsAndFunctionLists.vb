' Manages the Sky script side of the form: it lists the callable Sky and plugin function names in
' a categorized tree, opens and saves script files in tabbed editors, runs the selected script
' through the script control, and saves and restores the layout settings. SkyForm_Load calls
' SkyForm_Initialize, which registers the host objects, builds the function-name lists by
' reflection, fills the tree, and points the file watchers and folder trees at the local, global
' and network script folders. Open editors exist only as the AttachedControl of tabs in
' m_DocumentTabs, and the index-based helpers read them from there. RunScript locks the GUI for
' the length of a run and unlocks it in its Finally block.
Option Compare Text

Imports System.Text
Imports OBMELIOTypes
Imports System.IO
Imports DevComponents.DotNetBar

Partial Friend Class SkyForm
    Inherits SmartForm

    ''' <summary>
    ''' Walks NodeMasters in array order and puts the name under the category node of the first rule
    ''' that matches and whose category node exists. If no rule places it, the name goes under
    ''' "Other Functions". String comparisons here use ToLower on both sides, so matching ignores
    ''' case.
    ''' </summary>
    Private Sub AssignFunctionToTreeNode(sName As String)
        Dim bIsMember As Boolean = False
        Dim iSearchLength As Integer
        Dim sSearchString As String
        Dim NodeMaster As TreeNode
        Dim NewNode As TreeNode
        For i As Integer = 0 To NodeMasters.Length - 1
            sSearchString = NodeMasters(i).FunctionSearchString
            iSearchLength = sSearchString.Length
            ' Skips any rule whose search string is longer than the name. This also keeps the
            ' Substring calls below in range, because Substring would throw if the length exceeded
            ' the name.
            If iSearchLength > sName.Length Then Continue For

            Select Case NodeMasters(i).Condition

                Case SearchCondition.ANYWHERE
                    If sName.ToLower.Contains(NodeMasters(i).FunctionSearchString.ToLower) Then bIsMember = True
                    Exit Select

                Case SearchCondition.END_OF_NAME
                    ' Compares the last iSearchLength characters. For example, the search string "Data" (4
                    ' characters) and the name "GetData" (7 characters) give Substring(3, 4) =
                    ' "data", which matches.
                    If sName.ToLower.Substring(sName.Length - iSearchLength, iSearchLength) = NodeMasters(i).FunctionSearchString.ToLower Then bIsMember = True
                    Exit Select

                ' Matches when the first iSearchLength characters differ from the search string.
                ' For example, the search string "Get" and the name "SetValue" compare "set" with
                ' "get", so the name is a member.
                Case SearchCondition.NOT_AT_START
                    If sName.ToLower.Substring(0, iSearchLength) <> NodeMasters(i).FunctionSearchString.ToLower Then bIsMember = True
                    Exit Select

                ' The inverse of ANYWHERE: the name is a member only when the search string
                ' appears nowhere in it.
                Case SearchCondition.NOWHERE
                    If Not sName.ToLower.Contains(NodeMasters(i).FunctionSearchString.ToLower) Then bIsMember = True
                    Exit Select

                Case SearchCondition.START_OF_NAME
                    If sName.ToLower.Substring(0, iSearchLength) = NodeMasters(i).FunctionSearchString.ToLower Then bIsMember = True
                    Exit Select
            End Select

            If bIsMember Then
                ' Nodes(key) looks up a child by its Name. SkyForm_FillFunctionList sets each
                ' category node's Name to its VisibleName, so this lookup finds it. When the
                ' lookup returns Nothing, the loop moves on to the next rule.
                NodeMaster = TreeViewSkyFunctions.Nodes(NodeMasters(i).VisibleName)
                If NodeMaster IsNot Nothing Then
                    NewNode = New TreeNode(sName)
                    NewNode.Name = sName
                    InsertAlphabetically(NodeMaster.Nodes, NewNode)
                    Return
                End If
            End If
        Next
        ' Fallback for names that no rule placed. SkyForm_FillFunctionList adds this node before
        ' it assigns any functions, so the lookup succeeds when called from there.
        NodeMaster = TreeViewSkyFunctions.Nodes("Other Functions")
        If NodeMaster Is Nothing = False Then
            NewNode = New TreeNode(sName)
            NewNode.Name = sName
            InsertAlphabetically(NodeMaster.Nodes, NewNode)
        End If
    End Sub

    ''' <summary>
    ''' Linear insertion that keeps the children sorted by Name. Option Compare Text makes the &lt;
    ''' comparison case-insensitive. For example, with children "Alpha" and "Gamma", the name "Beta"
    ''' is not less than "Alpha" but is less than "Gamma", so it is inserted at index 1. A name
    ''' equal to an existing one goes after it, and an empty collection simply gets Add.
    ''' </summary>
    Private Sub InsertAlphabetically(ByRef Collection As TreeNodeCollection, ByRef NewNode As TreeNode)
        Dim Count As Integer = Collection.Count

        For i As Integer = 0 To Count - 1
            If NewNode.Name < Collection(i).Name Then
                Collection.Insert(i, NewNode)
                Return
            End If
        Next
        Collection.Add(NewNode)
    End Sub

    ''' <summary>
    ''' Add additional CONFIG INI entries to the config file, after the common ones have been processed
    ''' </summary>
    ''' <param name="writer">The config file writer to write entries with</param>
    Protected Overrides Sub WriteExtras(writer As ConfigFileWriter)
        ' These keys must match the ones read back in ReadExtras, or the saved values are lost on
        ' the next load.
        writer.WriteValue("MySkyScriptsFolder", m_strNetworkSkyFolder)
        writer.WriteValue("SplitLeftExpanded", SplitLeft.Expanded)
        writer.WriteValue("SplitLeftDistance", SplitLeft.SplitPosition)
        writer.WriteValue("SplitRightExpanded", SplitRight.Expanded)
        writer.WriteValue("SplitRightDistance", SplitRight.SplitPosition)
        writer.WriteValue("SplitMiddleBottomExpanded", SplitMiddleBottom.Expanded)
        writer.WriteValue("SplitMiddleBottomDistance", SplitMiddleBottom.SplitPosition)
        writer.WriteValue("ShowLocalSkyScripts", mnuShowLocal.Checked)
        writer.WriteValue("ShowGlobalSkyScripts", mnuShowGlobal.Checked)
        writer.WriteValue("ShowMySkyScripts", mnuShowMy.Checked)
    End Sub

    ''' <summary>
    ''' Read additional configuration settings from the file
    ''' </summary>
    ''' <param name="reader">The config file reader to use</param>
    Protected Overrides Sub ReadExtras(reader As ConfigFileReader)
        ' An absent key gives an empty folder path. EnableGUI and SkyForm_Initialize treat an
        ' empty path as "no network folder".
        m_strNetworkSkyFolder = reader.ReadValue("MySkyScriptsFolder", "")
        SetMySkyScriptsDir(m_strNetworkSkyFolder)

        ' Each layout value falls back to the control's current value, so a missing key leaves
        ' that part of the layout unchanged.
        SplitLeft.Expanded = reader.ReadValue("SplitLeftExpanded", SplitLeft.Expanded)
        SplitLeft.SplitPosition = reader.ReadValue("SplitLeftDistance", SplitLeft.SplitPosition)
        SplitRight.Expanded = reader.ReadValue("SplitRightExpanded", SplitRight.Expanded)
        SplitRight.SplitPosition = reader.ReadValue("SplitRightDistance", SplitRight.SplitPosition)
        SplitMiddleBottom.Expanded = reader.ReadValue("SplitMiddleBottomExpanded", SplitMiddleBottom.Expanded)
        SplitMiddleBottom.SplitPosition = reader.ReadValue("SplitMiddleBottomDistance", SplitMiddleBottom.SplitPosition)

        ' The three script groups default to visible when their keys are absent. Indices 0, 1 and
        ' 2 pair the local, global and network panels with their menu items.
        mnuShowLocal.Checked = reader.ReadValue("ShowLocalSkyScripts", True)
        mnuShowGlobal.Checked = reader.ReadValue("ShowGlobalSkyScripts", True)
        mnuShowMy.Checked = reader.ReadValue("ShowMySkyScripts", True)
        UpdateScriptGroup(0, PanelLocalSky, mnuShowLocal.Checked)
        UpdateScriptGroup(1, PanelGlobalSky, mnuShowGlobal.Checked)
        UpdateScriptGroup(2, PanelNetworkSky, mnuShowMy.Checked)
    End Sub

    ''' <summary>
    ''' Creates the folder if it is missing and tells the user with a message box. Any exception is
    ''' swallowed, so callers go on whether or not the folder now exists.
    ''' </summary>
    Private Sub EnsureFolderExists(strFolder As String)
        Try
            If Not Directory.Exists(strFolder) Then
                MkDir(strFolder)
                MsgBox("Folder " & strFolder & " did not exist. It has been created", MsgBoxStyle.OkOnly, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs once per form. m_bInitialized is set in Finally, so even a failed initialization is not
    ''' retried on the next Load.
    ''' </summary>
    Friend Sub SkyForm_Initialize()

        If m_bInitialized Then Exit Sub
        m_DocumentTabs.Tabs.Clear()

        Dim strGlobalCopyPerProjectFolder As String
        Try
            SaveHelp_Button.Visible = False
            ' Registers the host objects under the names that scripts use to reach them. This
            ' happens before any script can run.
            m_objScriptCtl.Language = "VBScript"
            m_objScriptCtl.AddObject("EVaRTInterface", m_objEVaRT, True)
            m_objScriptCtl.AddObject("SkyHelper", m_objSkyHelper, True)

            ' Build must come before Fill, because Fill iterates m_PluginFunctionList and
            ' m_SkyFunctionList, which Build creates.
            SkyForm_BuildFunctionLists()
            SkyForm_FillFunctionList()

            ' Stored here and applied to the script control at the start of each RunScript.
            m_iTimeout = 100000

            'Setup TreeView for LocalScripts
            With FileSystemWatcher_Local
                ' The local watcher covers only the current directory, without subfolders, and
                ' reports file and folder name changes for *.sky files.
                .Path = CurDir()
                .Filter = "*.sky"
                .NotifyFilter = (NotifyFilters.FileName Or NotifyFilters.DirectoryName)
                .IncludeSubdirectories = False
            End With

            EnsureFolderExists(g_UserFilesDir)
            m_strGlobalSkyFolder = g_UserFilesDir & "\" & "SkyFiles"
            UpdateTree(SkyFilesTreeView, CurDir(), False)
            SkyFilesTreeView.SelectedNode = Nothing
            Message(m_strGlobalSkyFolder & "     Global Folder")

            EnsureFolderExists(m_strGlobalSkyFolder)

            'Setup TreeView for GlobalScripts
            With FileSystemWatcher_Global
                .Path = m_strGlobalSkyFolder
                .Filter = "*"
                .NotifyFilter = (NotifyFilters.FileName Or NotifyFilters.DirectoryName)
                .IncludeSubdirectories = True
            End With
            UpdateTree(SkyFilesGlobalTreeView, m_strGlobalSkyFolder, True)
            SkyFilesGlobalTreeView.SelectedNode = Nothing

            'Setup TreeView for GlobalScripts CopyPerProject
            strGlobalCopyPerProjectFolder = m_strGlobalSkyFolder & "\" & "CopyPerProject"
            EnsureFolderExists(strGlobalCopyPerProjectFolder)
            m_strSkyFunctionDocsFolder = m_strGlobalSkyFolder & "\" & "SkyDocs" & "\" & "SkyFunctions" & "\"
            EnsureFolderExists(m_strSkyFunctionDocsFolder)

            'Setup TreeView for Network scripts if the folder is valid
            If Directory.Exists(m_strNetworkSkyFolder) Then
                With FileSystemWatcher_Network
                    .Path = m_strNetworkSkyFolder
                    .Filter = "*"
                    .NotifyFilter = (NotifyFilters.FileName Or NotifyFilters.DirectoryName)
                    .IncludeSubdirectories = True
                End With
                UpdateTree(SkyFilesNetworkTreeView, m_strNetworkSkyFolder, True)
                SkyFilesNetworkTreeView.SelectedNode = Nothing
            Else
                If StrLen(m_strNetworkSkyFolder) > 0 Then
                    SetStatusBarText("Sky network directory: " & m_strNetworkSkyFolder & " could not be found. Network sky files will be temporarily unavailable.")
                End If
                tsLblNetwork.Enabled = False
                tsBtnExploreNetwork.Enabled = False
            End If
            ' A second attempt through My.Computer.FileSystem creates the folder if the earlier
            ' EnsureFolderExists call did not leave it in place.
            If strGlobalCopyPerProjectFolder <> "" Then
                If Not My.Computer.FileSystem.DirectoryExists(strGlobalCopyPerProjectFolder) Then
                    My.Computer.FileSystem.CreateDirectory(strGlobalCopyPerProjectFolder)
                End If
            End If

            If m_strGlobalSkyFolder <> "" Then
                If Not My.Computer.FileSystem.DirectoryExists(m_strGlobalSkyFolder) Then
                    My.Computer.FileSystem.CreateDirectory(m_strGlobalSkyFolder)
                End If
            End If

            m_SkyPopup.lblText.Text = "Cortex Sky Script Popup"
        Catch ex As Exception
            ' Any setup failure is shown to the user. The Finally block still marks the form
            ' initialized.
            MessageBox.Show("Cloud form initialize exception thrown = " & ex.ToString)
        Finally
            m_bInitialized = True
        End Try
    End Sub

    ''' <summary>
    ''' A user close only hides the form, after saving its state. Other close reasons let the close
    ''' go ahead, which then raises FormClosed.
    ''' </summary>
    Private Sub SkyForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            RememberState()
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub SkyForm_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' State is recalled before initialization, so values such as m_strNetworkSkyFolder are set
        ' before SkyForm_Initialize reads them.
        RecallState()
        Me.CloseOnEscape = False

        SkyForm_Initialize()

    End Sub

    ''' <summary>
    ''' Returns False for a file that does not exist, so SaveScript can write to a new path.
    ''' </summary>
    Private Function FileIsReadonly(strFilename As String) As Boolean
        Dim bReadOnly As Boolean = False
        If File.Exists(strFilename) Then
            Dim attribs As FileAttributes = File.GetAttributes(strFilename)
            If (attribs And System.IO.FileAttributes.ReadOnly) <> 0 Then
                bReadOnly = True
            Else
            End If
        Else
        End If
        Return bReadOnly
    End Function

    ''' <summary>
    ''' Runs on a real close, meaning any reason other than a user close. It gives every open editor
    ''' a dirty-save check before the selected script is emptied.
    ''' </summary>
    Private Sub SkyForm_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Message("Closing...")

        CheckDirtySaveAll()
        EmptyScript() 'Removing this causes crash when app is hidden.
    End Sub

    ''' <summary>
    ''' Linear search of m_Buttons for the first button with this Name. Option Compare Text makes
    ''' the match case-insensitive. Returns Nothing when there is no match, and the CType throws if
    ''' an item is not a SkyButton.
    ''' </summary>
    Public Function GetSkyButton(ByVal strName As String) As SkyButton
        Dim S As SkyButton
        Dim iCount As Integer
        Dim FoundButton As SkyButton = Nothing
        For iCount = 0 To m_Buttons.Count - 1
            S = CType(m_Buttons.Item(iCount), SkyButton)
            If S.Name = strName Then
                FoundButton = S
                Exit For
            End If
        Next
        Return FoundButton
    End Function

    Private Sub ToolBarUser_ButtonClick(eventSender As Object, eventArgs As EventArgs)
        'This method is used to run the button script, not to write it.
        Dim toolbarBtn As ToolStripButton = CType(eventSender, ToolStripButton)
        ' The toolbar button's Name is the key that links it to its SkyButton entry in m_Buttons.
        Dim clickedButton As SkyButton = GetSkyButton(toolbarBtn.Name)

        If clickedButton Is Nothing Then
            Msg.Text = "Error handling Sky button click for " & toolbarBtn.Name
        Else
            'Add it to the background
            SourceScript(clickedButton.SkyFile)
            Msg.Text = "Run " & clickedButton.Name & " " & clickedButton.SkyFile
        End If
    End Sub

    Public Function StringIsSkyFunction(ByVal Str As String) As Boolean
        ' List.Contains uses the string's default equality, so this check is case-sensitive even
        ' under Option Compare Text. Plugin names must also include their full type prefix to
        ' match.
        Return m_SkyFunctionList.Contains(Str) OrElse m_PluginFunctionList.Contains(Str)
    End Function

    ''' <summary>
    ''' Plugin entries are "FullTypeName.MethodName" for public static methods of types that
    ''' implement ISkyCommand. Sky entries are bare method names from GetMethods on the two Sky
    ''' classes, including inherited public methods, minus the standard object methods. Overloaded
    ''' methods produce repeated names.
    ''' </summary>
    Private Sub SkyForm_BuildFunctionLists()
        Try
            'This creates the list of plugin functions
            m_PluginFunctionList = New List(Of String)
            For Each t As Type In m_PluginManager.listTypes
                If GetType(ISkyCommand).IsAssignableFrom(t) Then
                    For Each method In t.GetMethods()
                        If method.IsPublic = True AndAlso method.IsStatic = True Then
                            m_PluginFunctionList.Add(t.FullName & "." & method.Name)
                        End If
                    Next
                End If
            Next

            m_SkyFunctionList = New List(Of String)
            ' Hard code the two classes of Sky function
            Dim classes As Type() = {GetType(Sky.swCortex), GetType(Sky.SkyHelper)}
            For Each classToProcess In classes
                For Each method In classToProcess.GetMethods()
                    Select Case method.Name
                        Case ".ctor", "GetType", "ToString", "GetHashCode", "Equals"
                            ' Standard methods to ignore
                        Case Else
                            m_SkyFunctionList.Add(method.Name)
                    End Select
                Next
            Next

            ' Tell the parser what our function names look like, so that it can provide richer error information
            SkyParser.AddSkyFunctions(m_PluginFunctionList)
            SkyParser.AddSkyFunctions(m_SkyFunctionList)
        Catch ex As System.Exception
            MessageBox.Show("Cloud form FillFunctionList Exception(thrown = " & ex.ToString)
        End Try
    End Sub
    Private Sub SkyForm_FillFunctionList()
        ' Refills the sky function pickerList tree with functions meeting current filter condition
        Try
            ' The whole tree is rebuilt on each call. The filter is a lowercase substring test,
            ' and an empty filter shows everything because Contains("") is True.
            TreeViewSkyFunctions.Nodes.Clear()
            Dim Filter As String = cbSkyFunctionFilter.Text.ToLower
            Dim PluginFunctionsNode As TreeNode = New TreeNode("Plugin Functions")
            PluginFunctionsNode.Name = "Plugin Functions"
            For Each strFunction As String In m_PluginFunctionList
                If strFunction.ToLower.Contains(Filter) Then 'If the filter will allow this node
                    Dim Node = New TreeNode(strFunction)
                    Node.Name = strFunction
                    PluginFunctionsNode.Nodes.Add(Node)
                End If
            Next

            ' The plugin category appears only when the filter leaves at least one plugin function
            ' in it.
            If PluginFunctionsNode.Nodes.Count > 0 Then TreeViewSkyFunctions.Nodes.Add(PluginFunctionsNode)

            ' Category nodes are created even when empty. NodeMasters entries that share a
            ' VisibleName share one node.
            For n As Integer = 0 To NodeMasters.Length - 1
                If TreeViewSkyFunctions.Nodes(NodeMasters(n).VisibleName) Is Nothing Then 'If it doesn't exist, create it
                    Dim NewNode As TreeNode = New TreeNode(NodeMasters(n).VisibleName)
                    NewNode.Name = NodeMasters(n).VisibleName
                    TreeViewSkyFunctions.Nodes.Add(NewNode)
                End If
            Next

            ' Must be added before the assignment loop below, because AssignFunctionToTreeNode
            ' looks this node up by Name.
            Dim Others As TreeNode = New TreeNode("Other Functions")
            Others.Name = "Other Functions"
            TreeViewSkyFunctions.Nodes.Add(Others)

            ' The count starts with the shown plugin functions and adds every filtered Sky
            ' function, whichever node it ends up in.
            Dim iShown As Integer = PluginFunctionsNode.Nodes.Count
            For Each strFunction As String In m_SkyFunctionList
                If strFunction.ToLower.Contains(Filter) Then 'If the filter will allow this node
                    AssignFunctionToTreeNode(strFunction)
                    iShown += 1
                End If
            Next
            Msg.Text = iShown & " Sky Functions shown"
        Catch ex As System.Exception
            MessageBox.Show("Cloud form FillFunctionList Exception(thrown = " & ex.ToString)
        End Try
    End Sub

    Public Sub CheckDirtySaveAll()
        ' Visits every open tab in order. Each tab's control must be a SkyEditor, or
        ' GetEditorByIndex throws.
        Dim iNumLoadedScripts As Integer = GetNumberOfLoadedScripts()
        For i As Integer = 0 To iNumLoadedScripts - 1
            Dim edit As SkyEditor = GetEditorByIndex(i)
            edit.CheckDirtySave(False)
        Next
    End Sub

    ''' <summary>
    ''' Acts only on the selected editor, then clears the output pane and disables Save.
    ''' </summary>
    Public Sub EmptyScript()
        Dim edit As SkyEditor = GetSelectedEditor()
        If edit IsNot Nothing Then
            edit.EmptyScript()
        End If
        OutputText.Text = ""
        ToolBarMain_SaveScript.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns Nothing when no tab is selected. Callers such as RunScript and EmptyScript check for
    ''' this.
    ''' </summary>
    Private Function GetSelectedEditor() As SkyEditor
        If m_DocumentTabs.SelectedTab IsNot Nothing Then
            Return CType(m_DocumentTabs.SelectedTab.AttachedControl, SkyEditor)
        End If
        Return Nothing
    End Function

    Private Function GetNumberOfLoadedScripts() As Integer
        Return m_DocumentTabs.Tabs.Count
    End Function

    ''' <summary>
    ''' The index is the tab position. An index outside 0 to Tabs.Count - 1 throws.
    ''' </summary>
    Private Function GetEditorByIndex(ByVal iEditor As Integer) As SkyEditor
        Return CType(m_DocumentTabs.Tabs(iEditor).AttachedControl, SkyEditor)
    End Function

    Public Sub ConfigureEditorReadonly()
        Dim iNumLoadedScripts As Integer = GetNumberOfLoadedScripts()
        'if it is readonly, update editor to show readonly
        For i As Integer = 0 To iNumLoadedScripts - 1
            Dim edit As SkyEditor = GetEditorByIndex(i)
            edit.UpdateReadOnly()
        Next
    End Sub

    ''' <summary>
    ''' If the file is already open, the check ignores case, selects that tab and returns instead of
    ''' opening a duplicate. Otherwise it creates a new editor, registers the function names with
    ''' the parser, wraps the editor in a new tab, and selects that tab.
    ''' </summary>
    Private Sub LoadScript(ByRef strFilename As String)
        Dim iNumScripts As Integer = GetNumberOfLoadedScripts()
        For i As Integer = 0 To iNumScripts - 1
            Dim edit As SkyEditor = GetEditorByIndex(i)
            If String.Compare(strFilename, edit.LoadedFileName, True) = 0 Then 'Compare case insensitive
                m_DocumentTabs.SelectedTabIndex = i
                Exit Sub
            End If
        Next

        Dim NewEditor As SkyEditor = New SkyEditor(strFilename)

        SkyParser.AddSkyFunctions(m_SkyFunctionList)
        SkyParser.AddSkyFunctions(m_PluginFunctionList)

        NewEditor.Dock = DockStyle.Fill

        Dim NewTab As New TabItem
        NewTab.AttachedControl = NewEditor
        RefreshTab(NewTab)
        ' The editor is added both as a child control of the tab strip and as the tab's
        ' AttachedControl. Doing both lets it show and lets the index helpers find it.
        m_DocumentTabs.Controls.Add(NewEditor)
        m_DocumentTabs.Tabs.Add(NewTab)
        m_DocumentTabs.SelectedTab = NewTab
    End Sub

    ''' <summary>
    ''' A script with no filename goes to Save As. A read-only file is skipped with no message. The
    ''' saved event is raised only after SaveFile returns without throwing.
    ''' </summary>
    Private Sub SaveScript(Editor As SkyEditor, Tab As TabItem)
        If Editor Is Nothing Then Exit Sub
        If StrLen(Editor.LoadedFileName) = 0 Then
            SaveScriptAs(Editor, Tab)
            Exit Sub
        End If

        If FileIsReadonly(Editor.LoadedFileName) Then
            Exit Sub
        End If

        Try
            Editor.SaveFile(Editor.LoadedFileName)
            coRTex.Events.RaiseOnSkyScriptSaved(Editor.LoadedFileName)
        Catch x As System.Exception
            ' A failed write is logged to the console and reported in the status bar. The
            ' exception does not propagate.
            Console.WriteLine(x) 'Can't get file write permissions
            Msg.Text = Editor.LoadedFileName & "    " & "Error when saving file. Data may be lost."
        End Try
    End Sub

    ''' <summary>
    ''' Blocks user actions while a script runs. EnableGUI reverses exactly these settings.
    ''' </summary>
    Private Sub DisableGUI()
        PanelLeft.Enabled = False
        ToolBarMain_CopyPerProject.Enabled = False
        ToolBarMain_NewScript.Enabled = False
        ToolBarMain_OpenScript.Enabled = False
        ToolBarMain_SaveScriptAs.Enabled = False
        ToolBarMain_Run.Enabled = False
        ToolBarMain_Options.Enabled = False
        ToolBarMain_Help.Enabled = False
        TreeViewSkyFunctions.Enabled = False
        cbSkyFunctionFilter.Enabled = False

    End Sub

    Private Sub EnableGUI() 'Enables blocked GUI elements
        PanelLeft.Enabled = True
        ToolBarMain_CopyPerProject.Enabled = True
        ToolBarMain_NewScript.Enabled = True
        ToolBarMain_OpenScript.Enabled = True
        ToolBarMain_SaveScriptAs.Enabled = True
        ToolBarMain_Run.Enabled = True
        ToolBarMain_Options.Enabled = True
        ToolBarMain_Help.Enabled = True
        TreeViewSkyFunctions.Enabled = True
        cbSkyFunctionFilter.Enabled = True
        ' The network controls are enabled only when a network folder path is set, meaning it is
        ' non-empty.
        SkyFilesNetworkTreeView.Enabled = m_strNetworkSkyFolder.Length > 0
        tsLblNetwork.Enabled = m_strNetworkSkyFolder.Length > 0
        tsBtnExploreNetwork.Enabled = m_strNetworkSkyFolder.Length > 0

    End Sub

    ''' <summary>
    ''' Runs the selected editor's code synchronously. The flags, cursor and disabled GUI are set
    ''' first and restored in Finally, so the form returns to normal even after an exception.
    ''' </summary>
    Private Sub RunScript()
        Try
            Dim Editor As SkyEditor = GetSelectedEditor()
            If Editor Is Nothing Then Exit Sub

            m_bRunningTheScript = True
            PPT_SetStopIt(False)
            Msg.Text = "Run Script"
            OutputText.Text = ""
            Cursor = Cursors.WaitCursor
            DisableGUI()

            ' Lets the wait cursor and disabled controls repaint before the script run blocks the
            ' UI thread.
            Application.DoEvents()

            m_objScriptCtl.Timeout = m_iTimeout
            ' Reset clears code from any previous run before this script's code is added.
            m_objScriptCtl.Reset()

            If Editor.LoadedFileName IsNot Nothing Then
                ' Set the parent folder of the current script as the current directory for the script
                Dim filePath As New StringBuilder(MAX_PATH)
                Filename_GetDirectory(Editor.LoadedFileName, filePath)
                m_objScriptCtl.SetScriptDirectory(filePath.ToString())
            End If

            m_objScriptCtl.AddCode(Editor.ScriptCode, Editor.LoadedFileName)
            m_objScriptCtl.Run("", Nothing)

            ' Errors and deprecation warnings are appended below any output already in the pane,
            ' each under its own heading.
            If m_objScriptCtl.ScriptError <> "" Then
                OutputText.Text = OutputText.Text & vbCrLf & vbCrLf & "SCRIPT ERROR" & vbCrLf & m_objScriptCtl.ScriptError
                m_objScriptCtl.Reset()
            End If
            If StrLen(m_objScriptCtl.DeprecationWarnings) <> 0 Then
                OutputText.Text = OutputText.Text & vbCrLf & vbCrLf & "DEPRECATION WARNINGS" & vbCrLf & m_objScriptCtl.DeprecationWarnings
                m_objScriptCtl.Reset()
            End If

        Catch ex As System.Exception
            ' On an exception, the handler reports whatever error and warning text the script
            ' control still holds. The inner Try ensures that reading this text cannot raise a
            ' second exception out of the handler.
            Try
                Msg.Text = "Script Error"
                If m_objScriptCtl.ScriptError <> "" Then OutputText.Text = OutputText.Text & vbCrLf & vbCrLf & "SCRIPT ERROR" & vbCrLf & m_objScriptCtl.ScriptError
                If StrLen(m_objScriptCtl.DeprecationWarnings) <> 0 Then OutputText.Text = OutputText.Text & vbCrLf & vbCrLf & "DEPRECATION WARNINGS" & vbCrLf & m_objScriptCtl.DeprecationWarnings
            Catch
                'Unable to get more info from script error
            End Try
        Finally
            m_bRunningTheScript = False
            PPT_SetStopIt(False)
            Cursor = Cursors.Default
            EnableGUI()
        End Try

    End Sub

    ''' <summary>
    ''' Resolves a script name to a full path. It tries the name with path symbols removed, then
    ''' ExtraDirectory, then the global folder, then the network folder. For example, "x.sky" that
    ''' is missing from the current directory but present in the global folder returns that file's
    ''' full path. Any failure returns Nothing.
    ''' </summary>
    Public Function FindScript(ByVal strFileName As String, Optional ByVal ExtraDirectory As String = Nothing) As String
        Try
            If IsNothing(strFileName) Then Return Nothing

            Dim strPath As String
            Dim builder As New StringBuilder(MAX_PATH)
            Filename_RemovePathSymbols(strFileName, builder)
            strPath = builder.ToString()
            If Not File.Exists(strPath) Then 'If the path is not valid
                'Look for the filename in the default directories
                If Dir(strFileName) = "" Then 'If the filename is not a file in the current directory
                    strPath = ExtraDirectory & "\" & strFileName
                    If Not File.Exists(strPath) Then
                        strPath = m_strGlobalSkyFolder & "\" & strFileName
                        If Not File.Exists(strPath) Then
                            strPath = m_strNetworkSkyFolder & "\" & strFileName
                        End If
                    End If
                End If
            End If

            ' FileInfo.FullName turns a relative match into an absolute path.
            If File.Exists(strPath) Then
                Return New FileInfo(strPath).FullName
            End If 'Otherwise return Nothing
            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#Region " Windows Form Designer generated code "

#End Region

End Class
