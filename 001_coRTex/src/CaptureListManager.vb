' Manages a capture list shown in a TreeView. Each root node is a named capture with two fixed
' children: the checked marker set (.prj) files and the trial (.cap) files found on disk.
' CaptureNameInput and the checkboxes of MarkerSetList act as a staging area. Add and update copy
' them into a capture node, and selecting a node copies the node back into them. ReadCapture uses
' the same staging area while loading, so it must fill the inputs before calling AddCaptureToList.
' A dirty flag and the current file's FileInfo control the title bar, the save prompts and the
' folder searched for trials.
Option Compare Text

Friend Class CaptureListManager
    '
    Const MARKER_SETS_NODE = 0
    ''' <summary>
    ''' Child positions under every capture node. AddCaptureToList adds "Marker Sets" first and
    ''' "Trials" second, so these indices depend on that insertion order.
    ''' </summary>
    Const TRIALS_NODE = 1

    '
    Dim m_CapListFileInfo As System.IO.FileInfo = Nothing
    ''' <summary>
    ''' m_CapListFileInfo is Nothing until the list is opened or saved. While Nothing, the title
    ''' shows "Untitled", Save falls through to Save As, and trials are searched for in the current
    ''' directory. m_bFileNeedsSaving is changed only through MakeDirty, MakeClean and ResetForm, so
    ''' that the title stays in step with it.
    ''' </summary>
    Dim m_bFileNeedsSaving As Boolean = False

    '
    ' BEGIN - EVENT HANDLERS
    '
    Private Sub CaptureListManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        ResetForm()
        '
    End Sub

    ''' <summary>
    ''' Prompts only when the user closes the form. Closes for other reasons skip the dirty check
    ''' entirely.
    ''' </summary>
    Private Sub CaptureListManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason = CloseReason.UserClosing) Then
            If (IsDirty()) Then
                ' Yes saves and then lets the close go ahead, whatever SaveCaptureList returns. No
                ' closes and discards the changes. Cancel keeps the form open.
                Dim result As MsgBoxResult = MsgBox("Your capture list has been changed." + vbCrLf +
                                                    "Save changes before exiting?",
                                                    MsgBoxStyle.YesNoCancel,
                                                    "Save Capture List?")
                If (result = MsgBoxResult.Yes) Then
                    SaveCaptureList()
                ElseIf (result = MsgBoxResult.Cancel) Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    '
    ' Resets the form to an empty state.
    '
    Private Sub ResetForm()
        '
        ' Reset state variables
        m_bFileNeedsSaving = False
        ' Clearing the file info makes the next save ask for a path and makes trial lookup fall
        ' back to the current directory.
        m_CapListFileInfo = Nothing

        ' Clear UI
        CaptureNameInput.Clear()
        CaptureList.Nodes.Clear()

        ' Update UI
        UpdateTitle()
        UpdateMarkerSetList()
    End Sub

    '
    ' Public method so the application can refresh.
    '
    Public Sub RefreshMe()
        '
        For i As Integer = 0 To GetNumberOfCaptures() - 1
            ' Rescans the trials for each capture on disk. It then rebuilds the marker set list,
            ' which recreates the items unchecked.
            UpdateTrialsList(i)
        Next
        UpdateMarkerSetList()
        '
    End Sub

    '
    ' END - EVENT HANDLERS
    ' BEGIN - CHECK AND UPDATE METHODS
    '
    Private Function CheckBounds(iCapture As Integer) As Boolean
        If (iCapture < 0) Then Return False
        ' Valid indices are 0 to count-1. On an empty tree this is always False, which is why a
        ' missing selection (-1) is harmless for callers that check bounds first.
        If (iCapture > GetNumberOfCaptures() - 1) Then Return False
        Return True
    End Function

    '
    Private Function CheckName(Optional iIgnoreCapture As Integer = -1) As Boolean
        '
        Dim capName As String
        capName = CaptureNameInput.Text()

        ' Check capture name
        If (capName Is Nothing OrElse capName.Length < 1) Then
            MsgBox("Enter a valid capture name", MsgBoxStyle.Exclamation, "Input Error")
            Return False
        End If

        ' Check if capture already exists.
        Dim nCapturesUnsaved As Integer = GetNumberOfCaptures()

        ' String.Equals is an ordinal comparison and is not affected by Option Compare Text. Names
        ' that differ only in case are therefore not reported as duplicates. The capture at
        ' iIgnoreCapture is skipped, so an update can keep its own name.
        For i As Integer = 0 To nCapturesUnsaved - 1
            ' Allow user to ignore iIgnoreCapture (this is typically used
            ' in updates so a capture can keep its name)
            If (capName.Equals(GetCaptureName(i)) AndAlso Not (i = iIgnoreCapture)) Then
                Dim result As MsgBoxResult = MsgBox("A capture with this name already exists." + vbCrLf +
                                                    "Would you like to continue?",
                                                    MsgBoxStyle.YesNo,
                                                    "Duplicate capture name")
                If (result = MsgBoxResult.No) Then
                    Return False
                Else
                    ' Answering Yes accepts the name at the first match, and any later duplicates
                    ' are not asked about.
                    Exit For
                End If
            End If
        Next
        '
        Return True
    End Function

    '
    Private Sub MakeDirty()
        ' Every change to the tree goes through here, so that the title gains its "*" marker.
        m_bFileNeedsSaving = True
        UpdateTitle()
    End Sub

    '
    Private Sub MakeClean()
        m_bFileNeedsSaving = False
        UpdateTitle()
    End Sub

    '
    Private Function IsDirty() As Boolean
        Return m_bFileNeedsSaving
    End Function

    '
    Private Sub UpdateMarkerSetList()
        '
        MarkerSetList.Items.Clear()
        ' Get directory info
        Dim dirInfo As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(FileSystem.CurDir())
        If (dirInfo Is Nothing) Then
            Return
        End If
        ' Get all marker set files
        Dim aryFileInfo As System.IO.FileInfo() = dirInfo.GetFiles("*.prj")

        ' Lists *.prj files from the process's current directory, not from the capture list's
        ' folder. Each item's Tag keeps the FileInfo that UpdateCapture copies into tree nodes and
        ' that FindItemByFile compares against.
        For Each currFile As System.IO.FileInfo In aryFileInfo
            Dim newItem As ListViewItem = MarkerSetList.Items.Add(currFile.Name)
            newItem.Tag = currFile
        Next
        '
    End Sub

    '
    Private Sub UpdateTitle()
        '
        Dim newTitle As String = "Capture List Manager - "
        ' Example: an unsaved, changed list gives "Capture List Manager - *Untitled", and a clean
        ' saved file "caps.txt" gives "Capture List Manager - caps.txt".
        If (m_bFileNeedsSaving) Then newTitle = newTitle & "*"
        If (m_CapListFileInfo Is Nothing) Then
            newTitle = newTitle & "Untitled"
        Else
            newTitle = newTitle & m_CapListFileInfo.Name
        End If
        Me.Text = newTitle
        '
    End Sub

    '
    Private Sub UpdateTrialsText(iCapture As Integer)
        '
        Dim trialsNode As TreeNode = CaptureList.Nodes(iCapture).Nodes(TRIALS_NODE)
        ' The header shows the child count. For example, three trial nodes give "Trials (3)".
        trialsNode.Text = "Trials (" & trialsNode.Nodes.Count & ")"
        '
    End Sub

    '
    ' Scans the directory for all files matching the "<captureName>*.cap"
    ' pattern and adds them to the capture's Trials node.
    '
    Private Sub UpdateTrialsList(iCapture As Integer)
        '
        Dim capNode = CaptureList.Nodes(iCapture)
        Dim trialsNode As TreeNode = capNode.Nodes(TRIALS_NODE)

        trialsNode.Nodes.Clear()

        ' Get directory info
        Dim dirInfo As System.IO.DirectoryInfo

        ' Trials are looked for next to the open capture list file, or in the current directory if
        ' no file has been opened or saved yet.
        If (m_CapListFileInfo Is Nothing) Then
            dirInfo = New System.IO.DirectoryInfo(FileSystem.CurDir())
        Else
            dirInfo = m_CapListFileInfo.Directory
        End If
        If (dirInfo IsNot Nothing) Then
            '
            ' Get all trial (capture) files
            Dim filter As String = capNode.Text() + "*.cap"
            ' The filter is the capture name followed by a wildcard. A capture named "Walk" picks
            ' up "Walk.cap", "Walk01.cap" and "Walking.cap" alike. Only the file name becomes node
            ' text, and the FileInfo is kept in Tag.
            Dim arrFileInfo As System.IO.FileInfo() = dirInfo.GetFiles(filter)

            For Each currFile As System.IO.FileInfo In arrFileInfo
                Dim trialNode As TreeNode = trialsNode.Nodes.Add(currFile.Name)
                trialNode.Tag = currFile
            Next
            '
        End If

        ' Update trials headers
        UpdateTrialsText(iCapture)
        '
    End Sub

    '
    Private Sub UpdateMarkerSetsText(iCapture As Integer)
        '
        Dim msNode As TreeNode = CaptureList.Nodes(iCapture).Nodes(MARKER_SETS_NODE)
        ' Replaces the "Marker Sets" label given at creation with a counted header such as
        ' "MarkerSets (2)".
        msNode.Text = "MarkerSets (" & msNode.Nodes.Count & ")"
        '
    End Sub

    '
    ' END HELPER METHODS
    ' BEGIN ACCESSORS
    '
    Private Sub DisplayErrorDialog(errMes As String)
        MsgBox("Error " & errMes & vbCrLf & "See status log for more information.")
    End Sub

    '
    Public Function GetNumberOfCaptures() As Integer
        Return CaptureList.Nodes.Count
    End Function

    '
    Public Function GetCaptureName(iCapture As Integer) As String
        If (Not CheckBounds(iCapture)) Then Return Nothing
        ' Returns Nothing for an out-of-range index instead of throwing.
        Return CaptureList.Nodes(iCapture).Text
    End Function

    '
    Private Sub AddCaptureToList()
        '
        Dim newCaptureNode As TreeNode = CaptureList.Nodes.Add(CaptureNameInput.Text)
        ' The two children must be added in this order to match MARKER_SETS_NODE and TRIALS_NODE.
        Dim msNode As TreeNode = newCaptureNode.Nodes.Add("Marker Sets")
        Dim tNode As TreeNode = newCaptureNode.Nodes.Add("Trials")
        ' The new node is the last root node, so UpdateCapture fills it from the current name
        ' input and the checked marker sets.
        UpdateCapture(GetNumberOfCaptures() - 1)
        '
    End Sub

    '
    Private Sub UpdateCapture(iCapture As Integer)
        '
        If (Not CheckBounds(iCapture)) Then Return

        Dim capNode As TreeNode = CaptureList.Nodes(iCapture)
        Dim msNode As TreeNode = capNode.Nodes(MARKER_SETS_NODE)
        Dim tNode As TreeNode = capNode.Nodes(TRIALS_NODE)

        '
        ' Update header text
        capNode.Text = CaptureNameInput.Text()
        '
        ' Update marker set nodes
        msNode.Nodes.Clear()    ' Delete all marker sets. They will be re-added below.
        ' The capture's marker sets are rebuilt from whichever MarkerSetList items are checked
        ' right now. Unchecked items are dropped from the capture, and the trial nodes are left as
        ' they are.
        For Each item As ListViewItem In MarkerSetList.Items
            If (item.Checked()) Then
                Dim newNode As TreeNode = msNode.Nodes.Add(item.Text())
                newNode.Tag = item.Tag
                newNode.Name = item.Text()
            End If
        Next
        '
        ' Update headers
        UpdateTrialsText(capNode.Index)
        ' capNode.Index equals iCapture here. The headers are refreshed after the rebuild so the
        ' counts match the new children.
        UpdateMarkerSetsText(capNode.Index)

        ' Any update, including one that changes nothing, marks the list as needing saving.
        MakeDirty()
        '
    End Sub

    '
    Private Function GetSelectedCapture() As Integer
        '
        If (CaptureList.SelectedNode Is Nothing) Then Return -1
        '
        Dim capNode As TreeNode = CaptureList.SelectedNode
        ' Climbs from any selected descendant, such as a marker set or trial node, to the root
        ' capture node. Selecting a trial therefore still selects its capture.
        While (capNode.Parent IsNot Nothing)
            capNode = capNode.Parent
        End While
        Return capNode.Index()
        '
    End Function

    '
    Private Function GetSelectedTrial() As Integer
        '
        Dim iCapture As Integer = GetSelectedCapture()
        If (iCapture < 0) Then Return -1
        '
        Dim capNode = CaptureList.Nodes(iCapture)
        Dim selNode As TreeNode = CaptureList.SelectedNode
        ' A trial index is returned only when the selected node is a direct child of this
        ' capture's Trials node. Selecting the capture itself or a marker set gives -1.
        If (selNode.Parent Is capNode.Nodes(TRIALS_NODE)) Then
            Return selNode.Index()
        Else
            Return -1
        End If
        '
    End Function

    '
    Private Sub SetSelectedCapture(iCapture As Integer)
        If (CheckBounds(iCapture)) Then
            CaptureList.SelectedNode = CaptureList.Nodes(iCapture)
        End If
    End Sub

    '
    Private Sub RemoveCapture(iCapture As Integer)
        '
        If (CheckBounds(iCapture)) Then
            ' A no-selection index of -1 fails the bounds check, so nothing is removed and the
            ' list stays clean.
            CaptureList.Nodes.RemoveAt(iCapture)
            MakeDirty()
        End If
        '
    End Sub

    '
    Private Sub LoadCaptureIntoApp(iCapture As Integer)
    End Sub

    '
    Private Sub LoadTrialIntoApp(iCapture As Integer, iTrial As Integer)
        '
        Dim trialNode As TreeNode = CaptureList.Nodes(iCapture).Nodes(TRIALS_NODE).Nodes(iTrial)
        LoadCaptureIntoApp(iCapture)
        ' The Tag holds the FileInfo set by UpdateTrialsList or AddTrial.
        Dim trialFile As System.IO.FileInfo = trialNode.Tag
        '
    End Sub
    '
    ' END ACCESSORS
    ' BEGIN LOAD/SAVE HELPERS
    '
    Private Function FindItemByFile(file As System.IO.FileInfo) As ListViewItem
        '
        For Each currItem As ListViewItem In MarkerSetList.Items()
            ' Get file
            Dim itemFile As System.IO.FileInfo = currItem.Tag()
            ' Compare, ignoring case
            If (itemFile.FullName() = file.FullName()) Then
                ' Matches on the full path. Under Option Compare Text, the = operator here ignores
                ' case.
                Return currItem
            End If
        Next
        Return Nothing
        '
    End Function

    '
    ' Loads an existing capture into the capture form
    Private Sub LoadCaptureIntoForm(iCapture As Integer)
        '
        If (Not CheckBounds(iCapture)) Then Return

        Dim capNode = CaptureList.Nodes(iCapture)
        Dim msNode = capNode.Nodes(MARKER_SETS_NODE)

        ' Set capture name
        CaptureNameInput.Text = capNode.Text()
        ' Reset marker set list
        UpdateMarkerSetList()
        ' UpdateMarkerSetList has just recreated the items. Everything is unchecked first, and
        ' then only the marker sets stored on this capture are checked again. Stored files that
        ' are no longer in the list only produce a message box.
        ClearSelectedMarkerSets()
        ' Loop over capture marker sets
        For Each currMSNode As TreeNode In msNode.Nodes()
            Dim currMSFile As System.IO.FileInfo = currMSNode.Tag()
            Dim associatedItem As ListViewItem = FindItemByFile(currMSFile)
            If (associatedItem Is Nothing) Then
                MsgBox("MarkerSet: " & currMSFile.Name & " not found in MarkerSet list.")
            Else
                associatedItem.Checked = True
            End If
        Next
        '
    End Sub

    '
    Private Sub ClearSelectedMarkerSets()
        ' Uncheck all marker sets
        For Each currItem As ListViewItem In MarkerSetList.Items()
            currItem.Checked = False
        Next
    End Sub

    '
    Private Sub SwapCaptures(iCapture1 As Integer, iCapture2 As Integer)
        '
        If (Not CheckBounds(iCapture1) Or Not CheckBounds(iCapture2)) Then Return

        ' Arrange indices
        If (iCapture1 > iCapture2) Then
            Dim temp As Integer = iCapture1
            iCapture1 = iCapture2
            iCapture2 = temp
        End If
        '
        Dim node1 As TreeNode = CaptureList.Nodes(iCapture1)
        Dim node2 As TreeNode = CaptureList.Nodes(iCapture2)
        '
        CaptureList.Nodes.Remove(node1)
        ' Worked example for indices 1 and 4 of A B C D E. Removing B and then E leaves A C D.
        ' Inserting E at 1 gives A E C D, and inserting B at 4 gives A E C D B. The swap above
        ' makes sure the lower index is inserted first.
        CaptureList.Nodes.Remove(node2)
        '
        ' The order below is important. Inserting at a given location index
        ' implicitly moves offending nodes to the right by one slot. The index is
        ' not the target index; rather, the index into which the node must be placed.
        ' Thus removal then insertion in reverse order results in the proper arrangement.
        CaptureList.Nodes.Insert(iCapture1, node2)
        CaptureList.Nodes.Insert(iCapture2, node1)
        '
    End Sub

    '
    ' Adds a trial to a given capture.
    '
    Private Function AddTrial(iCapture As Integer, capFileName As String) As Boolean
        '
        ' Check file
        Dim capFile As New System.IO.FileInfo(capFileName)
        If (capFile Is Nothing) Then
            SetStatusBarText("Error reading capture file. Capture file (" & capFileName & ") does not exist.", True)
            Return False
        End If

        Dim trialsNode As TreeNode = CaptureList.Nodes(iCapture).Nodes(TRIALS_NODE)
        ' Unlike UpdateTrialsList, the node text here is the name exactly as passed in, which may
        ' be a full path.
        Dim newTrialNode As TreeNode = trialsNode.Nodes.Add(capFileName)
        newTrialNode.Tag = capFile

        ' Update trials text
        UpdateTrialsText(iCapture)
        '
        Return True
    End Function

    '
    ' Saves the current capture list to a file. If m_CapListFileInfo is not set,
    ' the Save As dialog is opened.
    Private Function SaveCaptureList() As Boolean
        '
        If (m_CapListFileInfo Is Nothing) Then
            ' Without a target file, the user is asked for one first. SaveCaptureListAs then comes
            ' back here with m_CapListFileInfo set.
            Return SaveCaptureListAs()
        Else
            '
            ' Open file
            Dim writer As ConfigFileWriter = New ConfigFileWriter
            If (Not writer.BeginWrite(m_CapListFileInfo.FullName(), "CaptureList", True)) Then
                Return False
            End If
            '
            ' Write captures
            For i As Integer = 0 To GetNumberOfCaptures() - 1
                ' Captures are written in their current tree order, so reordering with Prev and
                ' Next changes the file order.
                WriteCapture(writer, i)
            Next
            writer.EndWrite()
            '
            ' Mark as clean
            MakeClean()
            Return True
            '
        End If
        '
    End Function

    '
    ' Opens the Save As dialog to save the capture list.
    Private Function SaveCaptureListAs() As Boolean
        '
        Dim result As System.Windows.Forms.DialogResult = FileSaver.ShowDialog(Me)
        If (result = System.Windows.Forms.DialogResult.Cancel) Then
            ' Cancelling the dialog counts as success, so the toolbar handler shows no error. The
            ' list stays dirty.
            Return True
        End If
        '
        ' Set FileInfo for the capture list
        m_CapListFileInfo = New System.IO.FileInfo(FileSaver.FileName())
        ' m_CapListFileInfo is now set, so this call takes the writing branch rather than
        ' reopening the dialog.
        Return SaveCaptureList()
        '
    End Function

    '
    ' Writes a capture to the capture list file.
    '
    Private Sub WriteCapture(writer As ConfigFileWriter, iCapture As Integer)
        '
        Dim capNode = CaptureList.Nodes(iCapture)
        Dim msNode = capNode.Nodes(MARKER_SETS_NODE)
        Dim tNode = capNode.Nodes(TRIALS_NODE)
        Dim nMarkSets As Integer = msNode.Nodes.Count()
        Dim nTrials As Integer = tNode.Nodes.Count()

        '
        ' Write capture information
        writer.BeginGroup("Capture")
        ' Layout: Capture { Name, MarkerSets { MarkerSet id=i { FilePath } } }. Trials are not
        ' written, because UpdateTrialsList rediscovers them on disk from the capture name.
        writer.WriteValue("Name", capNode.Text)
        ' Write marker sets
        writer.BeginGroup("MarkerSets")
        For i As Integer = 0 To nMarkSets - 1
            Dim currFileInfo As System.IO.FileInfo = msNode.Nodes(i).Tag()
            '
            writer.BeginGroup("MarkerSet", "id", i)
            ' Only the bare file name is stored. ReadCapture resolves it against the current
            ' directory, which is also where UpdateMarkerSetList looks for .prj files.
            writer.WriteValue("FilePath", currFileInfo.Name)
            writer.EndGroup()
        Next
        writer.EndGroup()   ' Marker sets
        writer.EndGroup()   ' Capture
        '
    End Sub

    '
    ' Closes the current capture list and opens a new capture list.
    '
    Private Function OpenCaptureList(capFileInfo As System.IO.FileInfo) As Boolean
        '
        CaptureList.Nodes.Clear()

        ' Open file
        m_CapListFileInfo = capFileInfo
        Dim reader As ConfigFileReader = New ConfigFileReader
        If (Not reader.BeginRead(m_CapListFileInfo.FullName(), "CaptureList")) Then
            Return False
        End If
        '
        ' Read captures
        Dim nCaptures As Integer = reader.GetNumGroups()
        ' Each top-level group of the CaptureList section is read as one capture, by its position.
        ' The first capture that fails stops the load and returns False.
        For i As Integer = 0 To nCaptures - 1
            If (Not ReadCapture(reader, i)) Then
                Return False
            End If
        Next
        ' Reading adds nodes through AddCaptureToList, which marks the list dirty. The MakeClean
        ' call below has to follow to undo that.
        reader.EndRead()

        '
        ' Mark as clean (must go after read)
        MakeClean()
        ' Refresh
        RefreshMe()
        '
        Return True
        '
    End Function

    '
    Private Function ReadCapture(reader As ConfigFileReader, iCapture As Integer) As Boolean
        '
        reader.EnterGroup(iCapture)

        ' Set capture capture name
        CaptureNameInput.Text = reader.ReadValue("Name", "NAME-NOT-FOUND")
        '
        ' Read marker sets
        reader.EnterGroup("MarkerSets")
        ' Counts the MarkerSet groups inside this capture's MarkerSets group. They are then
        ' entered by their id attribute, 0 to n-1, as WriteCapture numbered them.
        Dim nMarkerSets As Integer = reader.GetNumGroups()
        ' The checkboxes act as the staging area for this capture, so checks left over from the
        ' previous capture must be cleared first.
        ClearSelectedMarkerSets()
        For i As Integer = 0 To nMarkerSets - 1
            '
            reader.EnterGroup("MarkerSet", "id", i)
            Dim currMarkerSetFilePath As String = reader.ReadValue("FilePath", CType(Nothing, String))
            reader.ExitGroup()

            ' Check marker set file
            Dim currMarkerSetFile As New System.IO.FileInfo(currMarkerSetFilePath)
            ' A marker set file that is missing from disk aborts the whole load. Files that exist
            ' but are not listed in MarkerSetList are skipped without any message.
            If (Not currMarkerSetFile.Exists) Then
                SetStatusBarText("Error reading capture file. Marker Set file (" & currMarkerSetFilePath & ") does not exist.", True)
                Return False
            End If
            ' Check the box next to the associated file in the marker set
            Dim associatedItem As ListViewItem = FindItemByFile(currMarkerSetFile)
            If (associatedItem IsNot Nothing) Then
                associatedItem.Checked = True
            End If
            '
        Next
        reader.ExitGroup()
        '
        ' Add to list
        AddCaptureToList()

        ' AddCaptureToList has already copied the name and the checked sets into the new node, so
        ' the name input is cleared for the next capture.
        CaptureNameInput.Text = ""
        ' Leaves the Capture group entered at the top, so that the next EnterGroup(index) starts
        ' from the CaptureList level.
        reader.ExitGroup()

        Return True
        '
    End Function

    '
    ' Button handlers
    '
    Private Sub AddCaptureButton_Click(sender As Object, e As EventArgs) Handles AddCaptureButton.Click
        '
        If (Not CheckName()) Then
            Return
        End If
        AddCaptureToList()
        '
    End Sub

    '
    Private Sub UpdateCaptureButton_Click(sender As Object, e As EventArgs) Handles UpdateCaptureButton.Click
        '
        Dim iSelCapture As Integer = GetSelectedCapture()
        ' The selected capture is excluded from the duplicate check so it can keep its name. With
        ' no selection, -1 excludes nothing, and UpdateCapture then returns without change.
        If (Not CheckName(iSelCapture)) Then
            Return
        End If
        UpdateCapture(iSelCapture)
        '
    End Sub

    '
    Private Sub PrevCaptureButton_Click(sender As Object, e As EventArgs) Handles PrevCaptureButton.Click
        '
        Dim iSelCapture As Integer = GetSelectedCapture()
        ' At the first capture, or with no selection, one index is out of bounds. The swap then
        ' does nothing, and selecting -1 or -2 is ignored as well.
        SwapCaptures(iSelCapture, iSelCapture - 1)
        SetSelectedCapture(iSelCapture - 1)
        '
    End Sub

    '
    Private Sub NextCaptureButton_Click(sender As Object, e As EventArgs) Handles NextCaptureButton.Click
        '
        Dim iSelCapture As Integer = GetSelectedCapture()
        SwapCaptures(iSelCapture, iSelCapture + 1)
        ' At the last capture, index+1 is out of range, so neither the swap nor the selection
        ' change has any effect.
        SetSelectedCapture(iSelCapture + 1)
        '
    End Sub

    '
    Private Sub LoadCaptureButton_Click(sender As Object, e As EventArgs) Handles LoadCaptureButton.Click
        '
        Dim iSelCapture As Integer = GetSelectedCapture()
        Dim iSelTrial As Integer = GetSelectedTrial()

        ' A selected trial loads that trial. Any other selection, including none (-1), goes to the
        ' capture-level load.
        If (iSelTrial >= 0) Then
            LoadTrialIntoApp(iSelCapture, iSelTrial)
        Else
            LoadCaptureIntoApp(iSelCapture)
        End If
        '
    End Sub

    '
    Private Sub RemoveCaptureButton_Click(sender As Object, e As EventArgs) Handles RemoveCaptureButton.Click
        '
        Dim iSelCapture As Integer = GetSelectedCapture()
        ' Removes the whole capture under the selected node, even if a child node was selected.
        RemoveCapture(iSelCapture)
        '
    End Sub

    '
    ' Toolbar button handlers
    '
    Private Sub NewCaptureListButton_Click(sender As Object, e As EventArgs) Handles NewCaptureListButton.Click
        ResetForm()
    End Sub

    '
    Private Sub LoadCaptureListButton_Click(sender As Object, e As EventArgs) Handles LoadCaptureListButton.Click
        '
        Dim result As System.Windows.Forms.DialogResult = FileOpener.ShowDialog(Me)
        If (result = System.Windows.Forms.DialogResult.Cancel) Then
            Return
        End If
        ' Set FileInfo for the capture list
        If (Not OpenCaptureList(New System.IO.FileInfo(FileOpener.FileName()))) Then
            ' OpenCaptureList has already cleared the tree and set the file info before any
            ' failure, so the form may be left partly loaded.
            DisplayErrorDialog("opening capture list file.")
        End If
        '
    End Sub

    '
    Private Sub SaveCaptureListButton_Click(sender As Object, e As EventArgs) Handles SaveCaptureListButton.Click
        ' Only a failed file open reports an error here. SaveCaptureList returns True after a
        ' cancelled Save As dialog.
        If (Not SaveCaptureList()) Then
            DisplayErrorDialog("saving capture list.")
        End If
    End Sub

    '
    Private Sub SaveCaptureListAsButton_Click(sender As Object, e As EventArgs) Handles SaveCaptureListAsButton.Click
        ' Cancelling the dialog returns True, so no error is shown.
        If (Not SaveCaptureListAs()) Then
            DisplayErrorDialog("saving capture list.")
        End If
    End Sub

    '
    Private Sub RefreshButton_Click(sender As Object, e As EventArgs) Handles RefreshButton.Click
        RefreshMe()
    End Sub

    '
    Private Sub CaptureList_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles CaptureList.AfterSelect
        '
        ' Load capture into form
        Dim capIndex As Integer = GetSelectedCapture()
        ' Any selection, including a trial or marker set node, loads its parent capture's name and
        ' marker set checks into the inputs. A later Update then edits that capture.
        LoadCaptureIntoForm(capIndex)

        '
    End Sub


End Class
