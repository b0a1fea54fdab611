' Compiles and runs VBScript-based sky scripts, and manages the three script-file trees (local,
' global, network), the function-documentation pane and the toolbar and menu handlers of SkyForm.
' CompileScript and SourceScript both expose the same two host objects to a new SkyScript.
' CompileScript compiles and returns the script, while SourceScript runs it at once and keeps only
' a success flag. The tree handlers share m_DragStartedBy and ScriptTreeContextMenu.Tag to know
' which tree a drag came from. ClearTreeNodeTags and DeleteStaleNodes form a mark-and-sweep pair.
' Option Compare Text makes every String = and <> here case-insensitive, including the Tag and
' Name comparisons used for tree search and drag-drop.
Option Compare Text

Imports CortexTypes
Imports CortexPlugin
Imports CortexDataAccess

Imports DevComponents.DotNetBar
Imports TicTacTec.TA.Library
Imports CortexTypes.Cortex
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports CortexBase
Imports System.Text
Imports System.Runtime.InteropServices

Partial Friend Class SkyForm
	Inherits SmartForm

	'memorize which doc was last viewed


	Public Function CompileScript(ByVal strFile As String) As SkyScript
		' An empty name returns Nothing before any script object exists, so callers must handle
		' Nothing as well as a returned script whose ScriptError is set.
		If (StrLen(strFile) = 0) Then
			Return Nothing
		End If

		Dim objSkyScript As New SkyScript("VBScript")
		'locate the File
		Dim strPath As String = FindScript(strFile, Nothing)
		' Output buffer for the native directory call, sized to MAX_PATH characters.
		Dim strNewPath As New Text.StringBuilder(MAX_PATH)

		If StrLen(strPath) = 0 Then
			Message("Cannot find script " & strFile & " to compile.")
			Return Nothing
		Else
			' The directory part of the resolved path is written into the buffer and becomes the
			' script directory.
			EVaRT_dll_Declarations.Filename_GetDirectory(strPath, strNewPath)
			objSkyScript.SetScriptDirectory(strNewPath.ToString)
		End If

		Try
			' If the file vanished after FindScript located it, ScriptError is set so the caller
			' still gets a script object that reports the failure.
			If System.IO.File.Exists(strPath) Then
				Dim strScriptText As String = System.IO.File.ReadAllText(strPath)


				Try
					' help is on the way
					objSkyScript.AddObject("EVaRTInterface", m_objEVaRT, True)
					' Both host objects are added before FullCompile, so the script text can refer
					' to them by these names at compile time.
					objSkyScript.AddObject("SkyHelper", m_objSkyHelper, True)

					objSkyScript.FullCompile(strScriptText, strPath)
					' Compile errors are reported through ScriptError rather than thrown, and the
					' object is returned either way.
					If objSkyScript.ScriptError <> "" Then
						Message(objSkyScript.ScriptError)
					End If
					' StrLen is used as a Boolean here, so any non-zero length counts as true.
					If StrLen(objSkyScript.DeprecationWarnings) Then
						Message(objSkyScript.DeprecationWarnings)
					End If

				Catch ex As Exception
					Message("Unable To compile script: " & strFile)
					Message(objSkyScript.ScriptError)
				End Try
			Else
				objSkyScript.ScriptError = "Unable to find SourceScript " & strFile
				Message("Unable to find SourceScript " & strFile)
			End If
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show("SourceScript exception = " & ex.ToString)
		End Try

		Return objSkyScript
	End Function

	''' <summary>
	''' Returns 1 when the script ran without throwing and 0 otherwise; errors the script reports
	''' through ScriptError are shown but still return 1.
	''' </summary>
	Public Function SourceScript(ByVal strFile As String) As Integer
		Dim strScriptText As String
		Dim strPath As String = strFile

		SourceScript = 0

		Try
			If System.IO.File.Exists(strFile) = False Then
				'check for file in local or network script folder
				If Dir(strFile) = "" Then
					Dim strTemp As String
					strTemp = m_strGlobalSkyFolder & "\" & strFile
					If System.IO.File.Exists(strTemp) Then
						strPath = strTemp
					Else
						' The network path is picked without checking it exists; the Exists test
						' below reports it if it is missing.
						strPath = m_strNetworkSkyFolder & "\" & strFile
					End If
				End If
			End If

			If System.IO.File.Exists(strPath) Then
				strScriptText = System.IO.File.ReadAllText(strPath)
				Dim objSkyScript As New SkyScript("VBScript")


				Try
					' help is on the way
					objSkyScript.AddObject("EVaRTInterface", m_objEVaRT, True)
					objSkyScript.AddObject("SkyHelper", m_objSkyHelper, True)

					' The text is added and run immediately with no entry name; the script object
					' is discarded when this method returns.
					objSkyScript.AddCode(strScriptText, strPath)
					objSkyScript.Run("", Nothing)
					If objSkyScript.ScriptError <> "" Then
						Message(objSkyScript.ScriptError)
					End If
					If StrLen(objSkyScript.DeprecationWarnings) Then
						Message(objSkyScript.DeprecationWarnings)
					End If
					SourceScript = 1
				Catch ex As Exception
					Message("Unable To run called script: " & strFile)
					Message(objSkyScript.ScriptError)
				End Try

			Else
				Message("Unable to find SourceScript " & strFile)
			End If
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show("SourceScript exception = " & ex.ToString)
		End Try
	End Function

	''' <summary>
	''' Depth-first, pre-order search of the whole subtree for a node whose Tag equals fullPath;
	''' under Option Compare Text, "C:\X\Y.SKY" matches a child tagged "c:\x\y.sky" after its parent
	''' "c:\x" fails. Returns the first match or Nothing.
	''' </summary>
	Private Function FindTreeNode(ByRef nodes As TreeNodeCollection, ByVal fullPath As String) As TreeNode
		Dim treeNodeFound As TreeNode = Nothing
		Dim tempNode As TreeNode

		For Each tempNode In nodes
			If tempNode.Tag = fullPath Then
				treeNodeFound = tempNode
				Exit For
			End If

			' The loop variable is reused to hold the recursive result; a non-Nothing value ends
			' the search at once.
			tempNode = FindTreeNode(tempNode.Nodes, fullPath)

			If Not (tempNode Is Nothing) Then
				treeNodeFound = tempNode
				Exit For
			End If
		Next tempNode

		Return treeNodeFound
	End Function

	''' <summary>
	''' Clears the selection in all three file trees so no file stays highlighted after a run or
	''' drop.
	''' </summary>
	Private Sub HighlightSkyList()
		Try
			Me.SkyFilesTreeView.SelectedNode = Nothing
			Me.SkyFilesGlobalTreeView.SelectedNode = Nothing
			Me.SkyFilesNetworkTreeView.SelectedNode = Nothing
		Catch ex As Exception
			MessageBox.Show("HighlightSkyList exception = " & ex.ToString)
		End Try
	End Sub

	Public Sub SkyForm_Show(Optional ByRef strFilename As String = "")


		' The local watcher and tree are pointed at the current directory before the form is
		' shown, so the tree reflects it on display.
		FileSystemWatcher_Local.Path = CurDir()
		Me.UpdateTree(Me.SkyFilesTreeView, FileSystemWatcher_Local.Path, False)

		MyBase.Show()
		Me.Focus()
		Me.WindowState = FormWindowState.Normal
		Msg.Text = ""
		' The optional file is loaded only after the form is visible and the status text cleared.
		If StrLen(strFilename) > 0 Then
			Me.LoadScript(strFilename)
		End If

	End Sub
	Private Sub SkyForm_Terminate()
		' The dirty check runs before EmptyScript so it still sees the open documents.
		CheckDirtySaveAll()
		Me.EmptyScript()
	End Sub

	Public Sub RefreshMe()
		Me.UpdateTree(Me.SkyFilesTreeView, CurDir, False)
	End Sub

	Private Sub SkyFunctionClicked(ByVal Editor As SkyEditor, ByVal Func As String)
		' No separator is added, so the docs folder must end with one; "D:\docs\" and "Filter"
		' give "D:\docs\Filter.rtf".
		m_strSkyFunctionDocFile = m_strSkyFunctionDocsFolder & Func & ".rtf"
		Try
			OutputText.LoadFile(m_strSkyFunctionDocFile)
		Catch ex As Exception
			Msg.Text = "Unable to load function documentation for " & m_strSkyFunctionDocFile
			' On a load failure a blank template is copied to that path and the load is retried
			' once; a second failure is ignored.
			MakeBlankDocument(m_strSkyFunctionDocFile)
			Try
				OutputText.LoadFile(m_strSkyFunctionDocFile)
			Catch ex2 As Exception
			End Try
		End Try
	End Sub

	Private Sub Menu_New_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolBarMain_NewScript.Click, mnuNew.Click
		' A new editor with no file; subscribing here lets clicks on function names in it load
		' their documentation.
		Dim edt As New SkyEditor(Nothing)
		AddHandler edt.SkyFunctionClicked, AddressOf SkyFunctionClicked
		edt.Dock = DockStyle.Fill
		Dim tab As New DevComponents.DotNetBar.TabItem
		tab.AttachedControl = edt

		' The editor must be in the tab control's Controls and attached to the tab before the tab
		' is added and selected.
		CType(m_DocumentTabs, Control).Controls.Add(edt)
		m_DocumentTabs.Tabs.Add(tab)
		m_DocumentTabs.SelectedTab = tab
		Me.RefreshTab(tab)
	End Sub

	Private Sub Menu_Open_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolBarMain_OpenScript.Click, mnuOpen.Click
		Dim dialogboxObj As New System.Windows.Forms.OpenFileDialog
		Try

			dialogboxObj.DefaultExt = ".sky"
			dialogboxObj.Filter = "Script Files (*.sky)|*.sky|" & "All Files (*.*)|*.*"
			dialogboxObj.Title = "Load Sky File"

			dialogboxObj.RestoreDirectory = True 'allow us to change directories

			'Shows the DialogBox and Check to see if the user clicked OK
			Dim DialogResult As System.Windows.Forms.DialogResult = dialogboxObj.ShowDialog
			If DialogResult = System.Windows.Forms.DialogResult.OK Then
				Me.LoadScript(dialogboxObj.FileName)
			End If

			Msg.Text = dialogboxObj.FileName & "     opened"
		Catch ex As Exception
			Msg.Text = "Menu OpenScript Exception"
		Finally
			' Disposal runs on every path, including cancel and exceptions.
			dialogboxObj.Dispose()
		End Try

	End Sub

	Private Sub ToolBarMain_SaveScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarMain_SaveScript.Click, mnuSave.Click
		SaveScript(Me.GetSelectedEditor(), Me.m_DocumentTabs.SelectedTab)
	End Sub

	Private Sub Menu_SaveAs_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolBarMain_SaveScriptAs.Click, mnuSaveAs.Click
		SaveScriptAs(Me.GetSelectedEditor(), Me.m_DocumentTabs.SelectedTab)
	End Sub

	Private Sub Menu_Run_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolBarMain_Run.Click, mnuRun.Click
		Try
			Dim Editor As SkyEditor = Me.GetSelectedEditor()
			If Editor Is Nothing Then Exit Sub

			' Only editors with a file name are saved before running; a new, unnamed document is
			' not written to disk first.
			If StrLen(Editor.LoadedFileName) > 0 Then Editor.SaveFile(Editor.LoadedFileName)
			RunScript()
			Me.HighlightSkyList()
		Catch except As System.Exception
			Msg.Text = "Menu Run Exception"
		End Try
	End Sub
	Private Sub SaveScriptAs(Editor As SkyEditor, Tab As DevComponents.DotNetBar.TabItem)
		If Editor Is Nothing Then Exit Sub

		Dim dialogboxObj As New System.Windows.Forms.SaveFileDialog
		Try

			dialogboxObj.DefaultExt = ".sky"
			dialogboxObj.Filter = "Script Files (*.sky)|*.sky|" & "All Files (*.*)|*.*"
			dialogboxObj.Title = "Save Sky File As..."
			dialogboxObj.RestoreDirectory = True
			dialogboxObj.FileName = Editor.LoadedFileName
			' A loaded name with no directory part, such as "b.sky", yields an empty directory, so
			' the current directory is used instead.
			dialogboxObj.InitialDirectory = Path.GetDirectoryName(Editor.LoadedFileName)
			If StrLen(dialogboxObj.InitialDirectory) = 0 Then
				dialogboxObj.InitialDirectory = CurDir()
			End If
			Dim DialogResult As System.Windows.Forms.DialogResult = dialogboxObj.ShowDialog 'Shows the DialogBox and Check to see if the user clicked OK
			' Only Cancel aborts; the editor then saves under the chosen name and the tab is
			' refreshed to show it.
			If DialogResult = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If

			Editor.SaveFile(dialogboxObj.FileName)
			Me.RefreshTab(Tab)
			Msg.Text = Editor.LoadedFileName & "     Saved"
		Catch except As System.Exception
			Msg.Text = "Menu SaveAs Exception"
		Finally
			dialogboxObj.Dispose()
		End Try
	End Sub
	Private Sub Menu_Help_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolBarMain_Help.Click
		Try
			Dim chsHelpFile As String = m_strGlobalSkyFolder & "\SkyDocs\ReadMe.htm"
			' Opens the global folder's ReadMe.htm in Internet Explorer; a failure to start the
			' process is reported in a message box.
			System.Diagnostics.Process.Start("IExplore.exe", chsHelpFile)
			Msg.Text = chsHelpFile & "     run Internet Explorer"
		Catch ex As Exception
			MessageBox.Show("Unable to start Internet Explorer process")
		End Try
	End Sub

	Private Sub Menu_CopyPerProject_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolBarMain_CopyPerProject.Click
		'run all files in CopyPerProject folder under GlobalSkyFolder
		Try
			Dim fileColl As New Collection
			Dim strFileSpec As String
			strFileSpec = m_strGlobalSkyFolder & "\CopyPerProject\*.sky"
			' The full directory listing is collected before any copy starts, so copying works
			' from a fixed list of names.
			Dim afile As String = Dir(strFileSpec)
			Do While afile <> ""
				fileColl.Add(afile)
				afile = Dir()
			Loop

			For Each file As String In fileColl
				Dim srcFile As String = m_strGlobalSkyFolder & "\CopyPerProject\" & file
				Dim DestFile As String = CurDir() & "\" & file
				' Files already present in the current directory are skipped, never overwritten.
				If Dir(DestFile) = "" Then
					Message("Src " & srcFile)
					Message("Dest" & DestFile)
					FileCopy(srcFile, DestFile)
					If (Err.Number <> 0) Then
						Message("error" & Err.Description)
					End If
				Else
					Message(file & " Already exists at destination")
				End If
			Next
		Catch ex As Exception
			Msg.Text = "Menu Initialize Exception"
		End Try
	End Sub

	''' <summary>
	''' Copy between different trees, Move within the same one, decided by tree Name; drags that
	''' carry no "TreeNode" data, such as a function-name drag, get no effect.
	''' </summary>
	Private Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SkyFilesTreeView.DragEnter, SkyFilesGlobalTreeView.DragEnter, SkyFilesNetworkTreeView.DragEnter
		If TypeOf (sender) Is TreeView Then
			Dim draggedNode As TreeNode = e.Data.GetData("TreeNode")

			Dim dropTarget As TreeView = sender

			If Not (draggedNode Is Nothing) Then
				If dropTarget.Name <> draggedNode.TreeView.Name Then
					e.Effect = DragDropEffects.Copy
				Else
					e.Effect = DragDropEffects.Move
				End If
			Else
				e.Effect = DragDropEffects.None
			End If

			m_DragEntered = True
		End If
	End Sub

	Private Sub TreeView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SkyFilesTreeView.MouseMove, SkyFilesGlobalTreeView.MouseMove, SkyFilesNetworkTreeView.MouseMove
		If TypeOf (sender) Is TreeView Then
			' The drag source comes from m_DragStartedBy, not from sender, so a drag starts only
			' after a mouse-down recorded which tree it began in.
			If TypeOf (m_DragStartedBy) Is TreeView Then
				If e.Button = System.Windows.Forms.MouseButtons.Left Then
					Dim dragTree As TreeView = m_DragStartedBy
					Dim selNode As TreeNode = dragTree.SelectedNode
					If selNode Is Nothing Then
						Exit Sub
					End If
					' Folder nodes, marked by image index 1, cannot be dragged.
					If selNode.SelectedImageIndex = 1 Then
						Exit Sub
					End If


					' Create a DataObject containing the TreeNode that
					' is being dragged. 
					Dim dataObj As New DataObject("TreeNode", selNode)

					' Drag node.
					dragTree.DoDragDrop(dataObj, DragDropEffects.All)
				End If
			End If
		End If
	End Sub

	Private Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SkyFilesTreeView.DragDrop, SkyFilesGlobalTreeView.DragDrop, SkyFilesNetworkTreeView.DragDrop
		If TypeOf (sender) Is TreeView Then
			' The drag source tree is read from the context menu's Tag; if that is not a TreeView
			' the drop is ignored.
			If TypeOf (ScriptTreeContextMenu.Tag) Is TreeView Then
				Dim draggedNode As TreeNode = e.Data.GetData("TreeNode")
				If (draggedNode Is Nothing) Then Exit Sub
				' Folder nodes are never dropped.
				If draggedNode.ImageIndex = 1 Then
					'if this is already a path node, don't drag it
					Exit Sub
				End If

				Dim dropTarget As TreeView = sender

				' Retrieve the screen point where the drop occurred.
				Dim ptClient As New Point(e.X, e.Y)

				' Obtain drop target node.
				Dim thisInfo As TreeViewHitTestInfo = dropTarget.HitTest(dropTarget.PointToClient(ptClient))
				' e.X and e.Y are screen coordinates, so they are converted to client coordinates
				' before the hit test.
				Dim thisNode As TreeNode = thisInfo.Node

				Dim strTargetTree As String = dropTarget.Tag.ToString
				Dim bControl As Boolean = My.Computer.Keyboard.CtrlKeyDown

				Dim dragSrc As TreeView = ScriptTreeContextMenu.Tag
				Dim strSourceTree As String = dragSrc.Tag.ToString
				Dim bSameTrees As Boolean = dropTarget Is dragSrc

				Dim strDestFile As String = ""
				' Destination folder: no node under the cursor gives the tree root (its Tag); a
				' folder node gives that folder; a file node gives its parent's folder, or the
				' root if it is top-level. Dropping "a.sky" on a file whose parent Tag is
				' "C:\S\sub" gives "C:\S\sub\a.sky".
				If (thisNode Is Nothing) Then
					strDestFile = strTargetTree & "\" & draggedNode.Name
				Else
					If thisNode.SelectedImageIndex = 1 Then
						'this node is a path name already, so add the dragged name to it
						strDestFile = thisNode.Tag + "\" + draggedNode.Name
					Else
						If Not (thisNode.Parent Is Nothing) Then
							strDestFile = thisNode.Parent.Tag + "\" + draggedNode.Name
						Else
							strDestFile = strTargetTree & "\" & draggedNode.Name
						End If
					End If
				End If

				If strDestFile = "" Then Exit Sub
				' Dropping a file onto its own location is a no-op; the comparison is
				' case-insensitive.
				If draggedNode.Tag <> strDestFile Then
					If File.Exists(strDestFile) Then
						Dim destinationAttributes As FileAttributes = File.GetAttributes(strDestFile)
						' A read-only destination blocks the drop before the overwrite prompt is
						' shown.
						If (destinationAttributes And FileAttributes.ReadOnly) <> 0 Then
							GlobalScope.MsgBox("File is read-only and cannot be copied over", MsgBoxStyle.OkOnly, Nothing)
							Exit Sub
						End If
						Dim iAnswer As MsgBoxResult = GlobalScope.MsgBox("Do you wish to overwrite the existing file?", MsgBoxStyle.OkCancel, Nothing)
						If iAnswer = MsgBoxResult.Cancel Then
							Exit Sub
						End If
					Else
					End If
					' Same tree without Ctrl moves the file; the existing destination is deleted
					' first because File.Move fails when the target exists. Ctrl or a different
					' tree copies instead.
					If bSameTrees And Not bControl Then
						If File.Exists(strDestFile) Then File.Delete(strDestFile)
						File.Move(draggedNode.Tag, strDestFile)
					Else
						File.Copy(draggedNode.Tag, strDestFile, True)
						Dim newAttributes As FileAttributes = File.GetAttributes(strDestFile)
						' The copy's ReadOnly flag is cleared so the new file can be edited and
						' overwritten later.
						File.SetAttributes(strDestFile, newAttributes And Not FileAttributes.ReadOnly)
					End If
				End If

				Me.HighlightSkyList()
			End If
		End If
	End Sub


	' Control whether to do auto-run with double click 

	Private Sub OneTouchExecutionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OneTouchExecutionToolStripMenuItem.Click
		' The status bar text follows the menu item's checked state.
		If OneTouchExecutionToolStripMenuItem.Checked Then
			StatusBarPanelAutoRun.Text = "Auto-Run ON"
		Else
			StatusBarPanelAutoRun.Text = "Auto-Run OFF"
		End If

	End Sub
	Private Sub SetNetworkFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		SetNetworkFolder()
	End Sub
	Private Sub btnSetNetworkLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNetworkLocation.Click
		SetNetworkFolder()
	End Sub
	''' <summary>
	''' Cancelling leaves the folder and all network controls unchanged.
	''' </summary>
	Private Sub SetNetworkFolder()
		Dim dialogboxObj As New FolderBrowserDialog
		dialogboxObj.SelectedPath = m_strNetworkSkyFolder

		If (dialogboxObj.ShowDialog() <> System.Windows.Forms.DialogResult.OK) Then
			Exit Sub
		End If

		m_strNetworkSkyFolder = dialogboxObj.SelectedPath

		' The new folder is stored through the native call, then the watcher, controls and tree
		' are switched to it.
		EVaRT_dll_Declarations.SetMySkyScriptsDir(m_strNetworkSkyFolder)
		Msg.Text = m_strNetworkSkyFolder & "     is new network folder for Sky"
		dialogboxObj.Dispose()
		FileSystemWatcher_Network.Path = m_strNetworkSkyFolder
		Me.SkyFilesNetworkTreeView.Enabled = True
		Me.tsLblNetwork.Enabled = True
		Me.tsBtnExploreNetwork.Enabled = True

		UpdateTree(Me.SkyFilesNetworkTreeView, FileSystemWatcher_Network.Path, True)
	End Sub

	Private Sub lbSkyFunctions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewSkyFunctions.MouseDown
		' Track the TreeView where the drag was started,
		' so we know where to look for selection.
		If sender Is TreeViewSkyFunctions Then
			' The node under the cursor is selected on press, so the drag in MouseMove carries the
			' pressed node rather than the previous selection; empty space clears the selection.
			Dim hti As TreeViewHitTestInfo = TreeViewSkyFunctions.HitTest(e.X, e.Y)
			TreeViewSkyFunctions.SelectedNode = hti.Node
		End If
		m_DragStartedBy = sender
	End Sub

	Private Sub lbSkyFunctions_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewSkyFunctions.MouseUp

	End Sub
	Private Sub lbSkyFunctions_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewSkyFunctions.MouseMove
		If e.Button = System.Windows.Forms.MouseButtons.Left Then

			If TreeViewSkyFunctions Is Nothing Or TreeViewSkyFunctions.SelectedNode Is Nothing Then
				Exit Sub
			End If
			' The dragged text is the node text plus "()", so "Filter" is dragged as "Filter()" in
			' the "SkyFunction" format.
			Dim funcName As String = TreeViewSkyFunctions.SelectedNode.Text
			' create a DataObject to drag 
			Dim funcPlusParens As String = funcName & "()"

			' start dragging
			TreeViewSkyFunctions.DoDragDrop(New DataObject("SkyFunction", funcPlusParens), DragDropEffects.Copy)
		End If
	End Sub

	Private Sub MakeBlankDocument(ByVal strDest As String)
		Try
			Const strSource As String = "sw.rtf"
			' Copies the sw.rtf template to the requested path; any failure, such as the file
			' already existing, is ignored.
			File.Copy(m_strSkyFunctionDocsFolder & strSource, strDest)
		Catch ex As Exception

		End Try
	End Sub
	Private Sub lbSkyFunctions_UpdateSelection(Optional ByVal bRecursive As Boolean = False)
		Try
			If (TreeViewSkyFunctions.SelectedNode Is Nothing) Then
				Exit Sub
			End If
			Dim funcName As String = TreeViewSkyFunctions.SelectedNode.Text
			m_strSkyFunctionDocFile = m_strSkyFunctionDocsFolder & funcName & ".rtf"
			' A non-zero Control bit counts as true; the path is wrapped in quotes so paths
			' containing spaces reach Wordpad intact.
			If (ModifierKeys And Keys.Control) Then
				'pressing CNTRL when selecting a doc with Wordpad
				System.Diagnostics.Process.Start("Wordpad.exe", """" & m_strSkyFunctionDocFile & """")
				Msg.Text = m_strSkyFunctionDocFile & "     run Wordpad"
			Else
				OutputText.LoadFile(m_strSkyFunctionDocFile)
			End If

		Catch ex As Exception
			'show an error image
			Msg.Text = "Unable to load function documentation for " & m_strSkyFunctionDocFile
			' After a failed load, a blank document is made and the selection is retried once;
			' passing True stops further recursion.
			MakeBlankDocument(m_strSkyFunctionDocFile)
			If Not bRecursive Then
				lbSkyFunctions_UpdateSelection(True)
			End If
		End Try
	End Sub
	Private Sub lbSkyFunctions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		lbSkyFunctions_UpdateSelection()
	End Sub
	Private Sub TreeViewSkyFunctions_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewSkyFunctions.AfterSelect
		lbSkyFunctions_UpdateSelection()
	End Sub

	Private Sub cbSkyFunctionFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSkyFunctionFilter.Click
		' Selecting all of the text lets typing replace the current filter.
		cbSkyFunctionFilter.SelectionStart = 0
		cbSkyFunctionFilter.SelectionLength = cbSkyFunctionFilter.Text.Length
		'add this as a filter if it's not there
		If Not cbSkyFunctionFilter.Items.Contains(cbSkyFunctionFilter.Text) Then
			cbSkyFunctionFilter.Items.Add(cbSkyFunctionFilter.Text)
		End If
	End Sub
	Private Sub cbSkyFunctionFilter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSkyFunctionFilter.LostFocus
		'add this as a filter if it's not there
		If Not cbSkyFunctionFilter.Items.Contains(cbSkyFunctionFilter.Text) Then
			cbSkyFunctionFilter.Items.Add(cbSkyFunctionFilter.Text)
		End If
	End Sub
	Private Sub cbSkyFunctionFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSkyFunctionFilter.SelectedIndexChanged
		SkyForm_FillFunctionList()
	End Sub
	Private Sub cbSkyFunctionFilter_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSkyFunctionFilter.TextUpdate
		' TextUpdate fires on each edit, so the function list is refilled as the user types.
		SkyForm_FillFunctionList()
	End Sub


	Private Sub ToolBarMain_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolBarMain_Cancel.Click
		If Not m_bRunningTheScript Then
			Exit Sub
		End If
		Msg.Text = "Cancelling current script"
		' Only sets the shared stop flag; the running script is not ended here directly.
		PostProcessTools.PPT_SetStopIt(True)
	End Sub


	Private Sub tsBtnExploreLocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBtnExploreLocal.Click
		Try
			System.Diagnostics.Process.Start("explorer.exe", CurDir())

			Msg.Text = CurDir() & "     run Windows Explorer"
		Catch ex As Exception
			MessageBox.Show("Unable to start Windows Explorer process")
		End Try
	End Sub

	Private Sub tsBtnExploreGlobal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBtnExploreGlobal.Click
		Try
			System.Diagnostics.Process.Start("explorer.exe", m_strGlobalSkyFolder)

			Msg.Text = m_strGlobalSkyFolder & "     run Windows Explorer"
		Catch ex As Exception
			MessageBox.Show("Unable to start Windows Explorer process")
		End Try
	End Sub

	Private Sub tsBtnExploreNetwork_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBtnExploreNetwork.Click
		Try
			' Explorer is launched only once a network folder has been set.
			If (m_strNetworkSkyFolder.Length > 0) Then
				System.Diagnostics.Process.Start("explorer.exe", m_strNetworkSkyFolder)
				Msg.Text = m_strNetworkSkyFolder & "     run Windows Explorer"
			End If
		Catch ex As Exception
			MessageBox.Show("Unable to start Windows Explorer process")
		End Try
	End Sub

	''' <summary>
	''' Mark step: clears every Tag in the subtree; any node whose Tag is not set again before
	''' DeleteStaleNodes runs will be removed.
	''' </summary>
	Private Sub ClearTreeNodeTags(ByRef nodes As TreeNodeCollection)
		If nodes Is Nothing Then
			Exit Sub
		End If

		Dim iIndex As Integer
		For iIndex = 0 To nodes.Count - 1
			nodes.Item(iIndex).Tag = Nothing
			ClearTreeNodeTags(nodes.Item(iIndex).Nodes)
		Next
	End Sub
	Private Sub DeleteStaleNodes(ByRef nodes As TreeNodeCollection)
		If nodes Is Nothing Then
			Exit Sub
		End If

		Dim iIndex As Integer
		Dim iNodeCount As Integer = nodes.Count
		' The loop bound is fixed at the starting count; the early exit and the index decrement
		' handle the shrinking collection. For [a, b(no tag), c]: b is removed, the index steps
		' back so c is checked next, then the index passes the new count and the loop ends. A
		' removed node's children go with it.
		For iIndex = 0 To iNodeCount - 1
			If Not iIndex < nodes.Count Then
				Exit Sub
			End If
			If nodes.Item(iIndex).Tag Is Nothing Then
				nodes.Remove(nodes.Item(iIndex))
				iIndex = iIndex - 1
			Else
				DeleteStaleNodes(nodes.Item(iIndex).Nodes)
			End If
		Next
	End Sub

	''' <summary>
	''' Only this level is sorted, and only when m_bDoSort is set.
	''' </summary>
	Private Sub SortNodes(ByRef nodes As TreeNodeCollection)
		If Not m_bDoSort Then
			Exit Sub
		End If

		Dim iIndex As Integer
		Dim iIndex2 As Integer
		Dim bSwapped As Boolean

		' First bubble pass orders nodes by Name, ignoring case; removing an item and inserting it
		' at iIndex + 1 places it after its former neighbour.
		Do
			bSwapped = False

			For iIndex = 0 To nodes.Count - 2
				iIndex2 = iIndex + 1
				If String.Compare(nodes.Item(iIndex).Name, nodes.Item(iIndex2).Name, True) > 0 Then
					Dim objTempNode As TreeNode = nodes.Item(iIndex)
					nodes.RemoveAt(iIndex)
					nodes.Insert(iIndex2, objTempNode)
					bSwapped = True
				End If
			Next
		Loop Until Not bSwapped

		' Second pass puts higher image indexes (folders use 1) first. Because bubble swaps never
		' reorder equal keys, names stay sorted within each group: [c.sky, Sub, a.sky] becomes
		' [a.sky, c.sky, Sub], then [Sub, a.sky, c.sky].
		Do
			bSwapped = False

			For iIndex = 0 To nodes.Count - 2
				iIndex2 = iIndex + 1
				If nodes.Item(iIndex).ImageIndex < nodes.Item(iIndex2).ImageIndex Then
					Dim objTempNode As TreeNode = nodes.Item(iIndex)
					nodes.RemoveAt(iIndex)
					nodes.Insert(iIndex2, objTempNode)
					bSwapped = True
				End If
			Next
		Loop Until Not bSwapped
	End Sub

End Class
