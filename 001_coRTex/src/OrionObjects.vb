' Lists marker-set files (.mars, .prop, .prj) from two folders, the current working directory
' ("local") and a SystemObjects folder under g_UserFilesDir ("system"). The user can copy files
' between the folders, delete them, and load or unload local ones by ticking them. RefreshMe
' rebuilds both lists and then ticks the local entries that match loaded marker sets; while the
' form is hidden it only sets m_bNeedsRefresh, and VisibleChanged replays it. Every tick change
' passes through the ItemCheck handler, which applies it only when m_bWatchForToggle was set just
' before, and reverts all others. The run state and playback freeze the controls.
Imports System.Windows.Forms.VisualStyles

Friend Class OrionObjects
    'Member Variables
    Private m_SystemObjectsDir As IO.DirectoryInfo
    ''' <summary>
    ''' One-shot permission for the next ItemCheck event. Callers set it to True right before a
    ''' SetItemChecked they mean to honour, and the ItemCheck handler reads it and clears it.
    ''' Without it, the handler puts the old value back.
    ''' </summary>
    Private m_bWatchForToggle As Boolean = False
    ''' <summary>
    ''' Set when RefreshMe is called while the form is hidden. OrionObjects_VisibleChanged uses it
    ''' to run the skipped refresh once the form is shown again.
    ''' </summary>
    Private m_bNeedsRefresh As Boolean = False

    '////////////////////////////////////////////////////////////////////////
    'Interface methods and properties
    '

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RegisterEventHandlers()

    End Sub

    ''' <summary>
    ''' Capture and main-marker-set changes rebuild the lists. Run-state changes only freeze or thaw
    ''' the form. UnregisterEventHandlers must name the same AddressOf targets so the handlers can
    ''' be detached.
    ''' </summary>
    Private Sub RegisterEventHandlers()
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
        coRTex.Events.RunStateChangedSubscribe(AddressOf RunStateChangedHandler)

    End Sub

    ''' <summary>
    ''' Used by SignalLoadedMarkerSetsChanged to detach the handlers for the length of one event
    ''' raise, then attach them again.
    ''' </summary>
    Private Sub UnregisterEventHandlers()
        coRTex.Events.CaptureChangedUnsubscribe(AddressOf RefreshMe)
        coRTex.Events.MainMarkerSetChangedUnsubscribe(AddressOf RefreshMe)
        coRTex.Events.RunStateChangedUnsubscribe(AddressOf RunStateChangedHandler)

    End Sub

    ''' <summary>
    ''' Stopped thaws the form and running freezes it. Any other state leaves the controls' enabled
    ''' state as it is.
    ''' </summary>
    Private Sub RunStateChangedHandler(ByVal iState As Integer)

        Select Case iState
            Case STATE_STOPPED
                Thaw()

            Case STATE_RUNNING
                Freeze()

        End Select


    End Sub

    Public Sub RefreshMe()
        Const PROC As String = "RefreshMe"

        ' When hidden, skip all work, including the freeze or thaw decision. VisibleChanged runs
        ' RefreshMe again once the form is visible.
        If Not Me.Visible Then
            m_bNeedsRefresh = True
            Exit Sub
        End If

        'Set the system objects directory object
        m_SystemObjectsDir = New IO.DirectoryInfo(g_UserFilesDir & "\SystemObjects")
        ' m_SystemObjectsDir is rebuilt on every visible refresh. If it cannot be created,
        ' ConfirmSystemObjectsDir reports this and RefreshMe goes on; the system list's GetFiles
        ' then fails and its own catch reports the error.
        ConfirmSystemObjectsDir()

        ' In live mode the form freezes when IsRealtime returns nonzero. In post-process mode it
        ' freezes while playback runs. In any other mode the enabled state is left unchanged.
        If (g_ProgramMode = LIVEMODE) Then
            Select Case IsRealtime()
                Case 0
                    Thaw()
                Case Else
                    Freeze()
            End Select
        ElseIf (g_ProgramMode = POSTPROCESSMODE) Then
            If Not Post_IsPlayingBack() Then
                Thaw()
            Else
                Freeze()
            End If
        End If

        ' The lists must be refilled before RefreshCheckMarks, because it matches loaded marker
        ' sets against the items in the fresh local list.
        RefreshCheckedLists()
        RefreshCheckMarks()


    End Sub

    ''' <summary>
    ''' Disables every control directly in Me.Controls and then enables btnFusion again, so the
    ''' fusion button is the only one that stays usable. The order matters: if btnFusion came before
    ''' the loop, the loop would disable it. On Error Resume Next keeps one failing control from
    ''' stopping the loop.
    ''' </summary>
    Public Sub Freeze()

        On Error Resume Next
        Const PROC As String = "Freeze"

        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.Enabled = False
        Next
        btnFusion.Enabled = True

    End Sub

    ''' <summary>
    ''' Enables every control directly in Me.Controls, which also undoes Freeze's special case for
    ''' btnFusion.
    ''' </summary>
    Public Sub Thaw()

        On Error Resume Next
        Const PROC As String = "Thaw"

        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.Enabled = True
        Next

    End Sub


    '////////////////////////////////////////////////////////////////////////
    'Implementation
    '

    Private Sub ConfirmSystemObjectsDir()
        Const PROC As String = "ConfirmSystemObjectsDir"

        ' A failure to create the folder is reported once here. Callers are not told, so later
        ' reads of m_SystemObjectsDir can fail in turn.
        Try
            If (Not m_SystemObjectsDir.Exists) Then
                m_SystemObjectsDir.Create()
            End If
        Catch e As Exception
            MsgBox("System Objects Directory does not exist, and could not be created")
            Exit Sub
        End Try

    End Sub

    Private Sub RefreshCheckedLists()

        RefreshLocalCheckedList()
        RefreshSystemCheckedList()

    End Sub

    ''' <summary>
    ''' Rebuilds the local list from the current working directory. Each file's tick comes from
    ''' Orion_MarkerSetIsLoaded returning nonzero for its bare file name. Items are added in groups:
    ''' first .mars, then .prop, then .prj.
    ''' </summary>
    Private Sub RefreshLocalCheckedList()
        Const PROC As String = "RefreshLocalCheckedList"

        Try
            Dim bChecked As Boolean
            Dim MarkerFiles As IO.FileInfo()
            Dim MarkerFile As IO.FileInfo
            Dim DirInfo As New IO.DirectoryInfo(CurDir())

            CheckedList_LocalObjects.Items.Clear()
            ' Dark mode always sets the dark text colour. Light mode restores LightModeForeground
            ' only when the list still has the dark colour, so any other colour already set is
            ' kept.
            If (DarkModeEnabled) Then
                CheckedList_LocalObjects.ForeColor = DarkModePrimaryTextColor
            Else
                'Light mode
                If (CheckedList_LocalObjects.ForeColor = DarkModePrimaryTextColor) Then
                    CheckedList_LocalObjects.ForeColor = LightModeForeground
                End If
            End If

            ' Under .NET matching rules, a pattern with a three-letter extension such as *.prj
            ' also matches longer extensions that start with those letters. *.mars matches only
            ' that four-letter extension.
            MarkerFiles = DirInfo.GetFiles("*.mars")
            For Each MarkerFile In MarkerFiles
                bChecked = (Orion_MarkerSetIsLoaded(CONTEXT_THIS, MarkerFile.Name) <> 0)
                CheckedList_LocalObjects.Items.Add(MarkerFile.Name, bChecked)
            Next

            MarkerFiles = DirInfo.GetFiles("*.prop")
            For Each MarkerFile In MarkerFiles
                bChecked = (Orion_MarkerSetIsLoaded(CONTEXT_THIS, MarkerFile.Name) <> 0)
                CheckedList_LocalObjects.Items.Add(MarkerFile.Name, bChecked)
            Next

            MarkerFiles = DirInfo.GetFiles("*.prj")
            For Each MarkerFile In MarkerFiles
                bChecked = (Orion_MarkerSetIsLoaded(CONTEXT_THIS, MarkerFile.Name) <> 0)
                CheckedList_LocalObjects.Items.Add(MarkerFile.Name, bChecked)
            Next
        Catch e As Exception
            MsgBox("Error refreshing the local markerset lists: " & e.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Refills the system list, a plain ListBox with no tick marks, from m_SystemObjectsDir. If
    ''' that field is Nothing or the folder is missing, GetFiles throws, the catch shows the error,
    ''' and the list stays empty.
    ''' </summary>
    Private Sub RefreshSystemCheckedList()
        Const PROC As String = "RefreshSystemCheckedList"

        Try
            Dim bChecked As Boolean
            Dim MarkerFiles As IO.FileInfo()
            Dim MarkerFile As IO.FileInfo
            Dim DirInfo As New IO.DirectoryInfo(CurDir())

            List_SystemObjects.Items.Clear()
            If (DarkModeEnabled) Then
                List_SystemObjects.ForeColor = DarkModePrimaryTextColor
            Else
                'Light mode
                If (List_SystemObjects.ForeColor = DarkModePrimaryTextColor) Then
                    List_SystemObjects.ForeColor = LightModeForeground
                End If
            End If

            'Check the system objects directory.
            DirInfo = m_SystemObjectsDir
            ' DirInfo first points at the working directory and is replaced by the system folder
            ' just above. The system list therefore reads only from the directory that the last
            ' visible RefreshMe set.
            MarkerFiles = DirInfo.GetFiles("*.mars")
            For Each MarkerFile In MarkerFiles
                bChecked = (Orion_MarkerSetIsLoaded(CONTEXT_THIS, MarkerFile.Name) <> 0)
                List_SystemObjects.Items.Add(MarkerFile.Name)
            Next

            MarkerFiles = DirInfo.GetFiles("*.prop")
            For Each MarkerFile In MarkerFiles
                bChecked = (Orion_MarkerSetIsLoaded(CONTEXT_THIS, MarkerFile.Name) <> 0)
                List_SystemObjects.Items.Add(MarkerFile.Name)
            Next

            MarkerFiles = DirInfo.GetFiles("*.prj")
            For Each MarkerFile In MarkerFiles
                bChecked = (Orion_MarkerSetIsLoaded(CONTEXT_THIS, MarkerFile.Name) <> 0)
                List_SystemObjects.Items.Add(MarkerFile.Name)
            Next
        Catch e As Exception
            MsgBox("Error refreshing the system markerset lists: " & e.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Walks the marker-set slots from 0 to MarkerSet_Max() - 1 and ticks the first local item
    ''' whose name matches each loaded set. It only adds ticks; stale ticks are cleared only because
    ''' RefreshLocalCheckedList rebuilds the items.
    ''' </summary>
    Private Sub RefreshCheckMarks()
        Const PROC As String = "RefreshCheckMarks"

        ' Capacity 256 gives the Orion and Filename helpers room to write the path and its parts
        ' into these buffers.
        Dim mf_path As New Text.StringBuilder(256)
        Dim mf_dir As New Text.StringBuilder(256)
        Dim mf_name As New Text.StringBuilder(256)
        Dim i As Integer
        Dim n As Integer
        Dim j As Integer
        Dim bMainMkrSetFound As Boolean
        Dim iMainMkrSetIdx As Integer = -1
        Dim iMainFileName As Integer
        Dim ret As Integer

        n = MarkerSet_Max()
        iMainFileName = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        'Do not respond to check changes made while refreshing
        RemoveHandler CheckedList_LocalObjects.ItemCheck, AddressOf CheckedList_LocalObjects_ItemCheck

        For i = 0 To n - 1
            ret = Orion_GetMarkerSetFileName(CONTEXT_THIS, i, mf_path)
            ' A return of 0 ends the scan, so any slots after the first empty one are never looked
            ' at.
            If (ret = 0) Then Exit For

            'DEFINE FILE NAME AND PATH
            Filename_GetDirectory(mf_path.ToString, mf_dir)

            'if check-list contains file names listed in the MarkerSets, then
            'check the appropriate boxes.
            For j = 0 To CheckedList_LocalObjects.Items.Count - 1

                'CHECK IF ONE OF MARKER SETS FILE NAME
                Filename_GetName(mf_path.ToString, mf_name)

                ' CompareMethod.Text compares without regard to case. For example, "Walk.mars"
                ' matches an item shown as "WALK.MARS". Exit For below stops at the first matching
                ' item.
                If (StrComp(mf_name.ToString, CheckedList_LocalObjects.Items(j).ToString, CompareMethod.Text) = 0) Then
                    CheckedList_LocalObjects.SetItemChecked(j, True)

                    If (i = iMainFileName) Then
                        bMainMkrSetFound = False
                        iMainMkrSetIdx = j
                    End If

                    Exit For
                End If
            Next j
        Next i

        'Hook this event handler again
        AddHandler CheckedList_LocalObjects.ItemCheck, AddressOf CheckedList_LocalObjects_ItemCheck

    End Sub

    ''' <summary>
    ''' Builds the full path of a system item from m_SystemObjectsDir, a separator and the item's
    ''' text, passed through MakeAbsolute. m_SystemObjectsDir must already be set.
    ''' </summary>
    Private Function GetSystemObjectFile(ByVal item As Object) As String
        Const PROC As String = "GetSystemObjectFile"

        Return MakeAbsolute(m_SystemObjectsDir.FullName & IO.Path.DirectorySeparatorChar & item.ToString())

    End Function

    Private Sub btnMakeLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeLocal.Click
        Const PROC As String = "btnMakeLocal_Click"

        MoveSelectedObjects(True)

    End Sub

    ''' <summary>
    ''' Resolves against CurDir() at the time of the call, so a change of the working directory
    ''' changes the path a local item maps to.
    ''' </summary>
    Private Function GetLocalObjectFile(ByVal item As Object) As String
        Const PROC As String = "GetLocalObjectFile"

        Return MakeAbsolute(CurDir() & IO.Path.DirectorySeparatorChar & item.ToString())

    End Function


    Private Sub btnMakeSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeSystem.Click
        Const PROC As String = "btnMakeSystem_Click"

        MoveSelectedObjects(False)

    End Sub

    ''' <summary>
    ''' Runs a deferred refresh when the form becomes visible. Visible is already true at this
    ''' point, so RefreshMe does the full work instead of setting the flag again.
    ''' </summary>
    Private Sub OrionObjects_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Const PROC As String = "OrionObjects_VisibleChanged"

        If (Me.Visible) Then
            If m_bNeedsRefresh Then
                Me.RefreshMe()
                m_bNeedsRefresh = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the selected files from one folder to the other, along with any matching .jnt file.
    ''' sSourceFile is always the file read and sDestFile the file written. With bMakingLocal, system
    ''' files are copied into the working folder. Otherwise local files are copied into the system
    ''' folder.
    ''' </summary>
    Private Sub MoveSelectedObjects(ByVal bMakingLocal As Boolean)
        Const PROC As String = "MoveSelectedObjects"

        Dim sLocalObject As String
        Dim sSystemObject As String
        Dim sDestFile As String
        Dim sSourceFile As String
        Dim iFile As Integer
        Dim mbResult As MsgBoxResult

        ' Copies from the list it reads: system items when making local, otherwise local items.
        ' The list's selection (the highlighted rows) is used, not the tick marks.
        For Each item As Object In GetSelectedObjects(Not bMakingLocal)

            sLocalObject = GetLocalObjectFile(item)
            sSystemObject = GetSystemObjectFile(item)

            If bMakingLocal Then
                sDestFile = sLocalObject
                sSourceFile = sSystemObject
            Else
                sDestFile = sSystemObject
                sSourceFile = sLocalObject
            End If

            'Check if the file being copied is open for editing
            iFile = MarkerSetTools.GetMarkerSetIndex(sSourceFile)

            ' An index other than -1 means the source marker set is loaded. The user is offered a
            ' save first; Cancel skips this file, and any other answer copies the file as it is on
            ' disk.
            If iFile <> -1 Then
                Const sMsgbox As String = "This MarkerSet has been edited. Would you like to save the changes before copying the file?" & vbCrLf & "If not, your changes will not be reflected in the copied version."

                Dim siResponse As DialogResult = MarkerSetTools.QuerySaveMarkerSet(CONTEXT_THIS, iFile, sMsgbox)

                If siResponse = Windows.Forms.DialogResult.Cancel Then Continue For

            End If

            'Check if the destination already exists and, if so, confirm overwrite
            If IO.File.Exists(sDestFile) Then
                ' Answering No skips only this file. The remaining selected files are still
                ' processed.
                mbResult = MsgBox("The file " & sDestFile & " already exists. Do you wish to overwrite it?", MsgBoxStyle.YesNo)
                If mbResult = MsgBoxResult.No Then Continue For
            End If

            Try
                ' Overwrite is True because the user has already confirmed. The companion path
                ' comes from MyCopyAndReplaceSuffix with "jnt". It is copied only when it exists
                ' beside the source, and it overwrites its destination without asking.
                IO.File.Copy(sSourceFile, sDestFile, True)

                'Copy the .jnt file if it exists
                Dim sCalJntFile As String = MyCopyAndReplaceSuffix(sSourceFile, "jnt")
                If IO.File.Exists(sCalJntFile) Then
                    Dim sCalJnt As String = MyCopyAndReplaceSuffix(sDestFile, "jnt")
                    IO.File.Copy(sCalJntFile, sCalJnt, True)
                End If

            Catch ex As Exception
                ' A failure is reported for this file alone, and the loop goes on with the next
                ' one.
                MsgBox("Error copying " & sDestFile & ": " & ex.Message)
                Continue For
            End Try

        Next

        ' One refresh after the whole batch shows the new files in both lists.
        RefreshMe()

    End Sub

    Private Sub btnDeleteLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLocal.Click
        Const PROC As String = "btnDeleteLocal_Click"

        DeleteSelectedFiles(True)

    End Sub

    Private Sub btnDeleteSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSystem.Click
        Const PROC As String = "btnDeleteSystem_Click"

        DeleteSelectedFiles(False)

    End Sub

    ''' <summary>
    ''' Deletes the highlighted files of one list after a single confirmation that lists their
    ''' names. Each file must be unloaded by MarkerSetTools.RemoveMarkerSet before it is deleted.
    ''' </summary>
    Private Sub DeleteSelectedFiles(ByVal bLocalObjects As Boolean)
        Const PROC As String = "DeleteSelectedFiles"

        Dim selectedFiles As List(Of String) = GetSelectedFiles(bLocalObjects)
        ' With an empty selection, nothing is prompted or changed apart from the message.
        If selectedFiles.Count = 0 Then
            MsgBox("No files are selected to delete")
            Exit Sub
        End If

        Dim msg As String = "Delete files:" & vbCrLf
        For Each sFileName As String In selectedFiles
            msg &= vbTab & IO.Path.GetFileName(sFileName) & vbCrLf
        Next
        msg &= "Are you sure you wish to delete these files? This can not be undone."

        Dim result As MsgBoxResult = MsgBox(msg, MsgBoxStyle.YesNo)

        If result = MsgBoxResult.No Then Exit Sub

        For Each filePath As String In selectedFiles

            ' A file that cannot be unloaded is left on disk. The other selected files are still
            ' handled.
            If Not MarkerSetTools.RemoveMarkerSet(filePath) Then
                MsgBox("Could not unload " & filePath & ". It won't be deleted.")
                Continue For
            End If

            Try
                IO.File.Delete(filePath)
                SetStatusBarText(filePath & " deleted", True)
            Catch ex As Exception
                MsgBox("Could not delete " & filePath & ": " & ex.Message)
            End Try


        Next

        ' Raising both events after RefreshMe also tells other subscribers. Because this form is
        ' subscribed to both, RefreshMe runs again through each event.
        RefreshMe()
        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()

    End Sub

    Private Sub UncheckAllExcept(ByVal bLocalMarkerSet As Boolean, ByVal iMarkerSet As Integer)
        Const PROC As String = "UncheckAllExcept"

        Dim idx As Integer

        For idx = 0 To CheckedList_LocalObjects.Items.Count - 1

            If bLocalMarkerSet AndAlso idx = iMarkerSet Then Continue For

            If CheckedList_LocalObjects.GetItemChecked(idx) Then
                CheckedList_LocalObjects.SetItemChecked(idx, False)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Each changed tick goes through ItemCheck, so selecting all loads every unticked local marker
    ''' set, one at a time.
    ''' </summary>
    Private Sub btnLocalSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalSelectAll.Click
        Const PROC As String = "btnLocalSelectAll_Click"

        SetAllCheckBoxes(CheckedList_LocalObjects, True)

    End Sub

    Private Sub btnLocalUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalUnselectAll.Click
        Const PROC As String = "btnLocalUnselectAll_Click"

        SetAllCheckBoxes(CheckedList_LocalObjects, False)

    End Sub

    ''' <summary>
    ''' Only the local list is rebuilt. The system list and m_SystemObjectsDir stay as they were.
    ''' </summary>
    Private Sub btnLocalRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalRefresh.Click
        Const PROC As String = "btnLocalRefresh_Click"

        RefreshLocalCheckedList()
        RefreshCheckMarks()

    End Sub

    ''' <summary>
    ''' Highlights every system item, which is the selection used by move and delete. The system
    ''' list has no ticks.
    ''' </summary>
    Private Sub btnSystemSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystemSelectAll.Click
        Const PROC As String = "btnSystemSelectAll_Click"

        Dim idx As Integer

        For idx = 0 To List_SystemObjects.Items.Count - 1
            List_SystemObjects.SetSelected(idx, True)
        Next

    End Sub

    Private Sub btnSystemUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystemUnselectAll.Click
        Const PROC As String = "btnSystemUnselectAll_Click"

        Dim idx As Integer

        For idx = 0 To List_SystemObjects.Items.Count - 1
            List_SystemObjects.SetSelected(idx, False)
        Next

    End Sub

    ''' <summary>
    ''' RefreshCheckMarks touches only the local list's ticks. Here it re-applies them after the
    ''' system list is rebuilt.
    ''' </summary>
    Private Sub btnSystemRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystemRefresh.Click
        Const PROC As String = "btnSystemRefresh_Click"

        RefreshSystemCheckedList()
        RefreshCheckMarks()

    End Sub

    ''' <summary>
    ''' The flag is set again for each item, because the ItemCheck handler clears it on every event.
    ''' Only items whose state differs are toggled, so each one causes one load or unload and one
    ''' SignalLoadedMarkerSetsChanged.
    ''' </summary>
    Private Sub SetAllCheckBoxes(ByVal checkedList As CheckedListBox, ByVal bSetTo As Boolean)
        Const PROC As String = "SetAllCheckBoxes"

        Dim idx As Integer

        For idx = 0 To checkedList.Items.Count - 1
            If checkedList.GetItemChecked(idx) <> bSetTo Then
                m_bWatchForToggle = True
                checkedList.SetItemChecked(idx, bSetTo)
            End If
        Next

    End Sub

    Private Sub btnFusion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFusion.Click
        Const PROC As String = "btnFusion_Click"

        FusionForm.LoadOrPop(Nothing)

    End Sub

    ''' <summary>
    ''' Turns the highlighted items of the chosen list into absolute paths, using the working
    ''' directory or the system folder.
    ''' </summary>
    Private Function GetSelectedFiles(ByVal bLocalObjects As Boolean) As List(Of String)
        Const PROC As String = "GetSelectedFiles"

        Dim selectedObjects As List(Of Object) = GetSelectedObjects(bLocalObjects)
        Dim selectedFiles As New List(Of String)

        For Each item As Object In selectedObjects
            If bLocalObjects Then
                selectedFiles.Add(GetLocalObjectFile(item))
            Else
                selectedFiles.Add(GetSystemObjectFile(item))
            End If
        Next

        Return selectedFiles

    End Function

    ''' <summary>
    ''' Collects the highlighted items, not the ticked ones. For the local CheckedListBox these two
    ''' sets can differ.
    ''' </summary>
    Private Function GetSelectedObjects(ByVal bLocalObjects As Boolean) As List(Of Object)
        Const PROC As String = "GetSelectedObjects"

        Dim selectedObjects As New List(Of Object)

        If bLocalObjects Then
            For Each selectedItem As Object In CheckedList_LocalObjects.SelectedItems
                selectedObjects.Add(selectedItem)
            Next
        Else
            For Each selectedItem As Object In List_SystemObjects.SelectedItems
                selectedObjects.Add(selectedItem)
            Next
        End If

        Return selectedObjects

    End Function

    ''' <summary>
    ''' Clicks are filtered here instead of using the control's built-in toggling, which the
    ''' ItemCheck handler would revert. A single click toggles only when it lands on the box glyph;
    ''' a double-click elsewhere is handled by the MouseDoubleClick handler.
    ''' </summary>
    Private Sub CheckedList_LocalObjects_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedList_LocalObjects.MouseClick
        Const PROC As String = "CheckedList_LocalObjects_MouseClick"

        Dim iClickedIndex As Integer = CheckedList_LocalObjects.IndexFromPoint(e.Location)
        If iClickedIndex = ListBox.NoMatches Then Exit Sub

        If ClickedCheckBox(iClickedIndex, e.Location) Then
            m_bWatchForToggle = True
            CheckedList_LocalObjects.SetItemChecked(iClickedIndex, Not CheckedList_LocalObjects.GetItemChecked(iClickedIndex))
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the box glyph's rectangle inside the item row and tests the point against it.
    ''' Without visual styles, boxSize stays 0, the rectangle is empty, and the method returns
    ''' False.
    ''' </summary>
    Private Function ClickedCheckBox(ByVal index As Integer, ByVal point As Point) As Boolean
        Const PROC As String = "ClickedCheckBox"

        Dim shift As Integer = 1
        Dim rect As Rectangle = CheckedList_LocalObjects.GetItemRectangle(index)
        Dim boxSize As Integer
        Dim boxTop As Integer
        Dim checkRect As Rectangle

        If Application.RenderWithVisualStyles Then

            Dim boxState As CheckBoxState
            Select Case CheckedList_LocalObjects.GetItemCheckState(index)
                Case CheckState.Checked : boxState = CheckBoxState.CheckedNormal
                Case CheckState.Indeterminate : boxState = CheckBoxState.MixedNormal
                Case CheckState.Unchecked : boxState = CheckBoxState.UncheckedNormal
            End Select
            Dim gfx As Graphics = Me.CreateGraphics()
            boxSize = CheckBoxRenderer.GetGlyphSize(gfx, boxState).Width
            gfx.Dispose()
        End If
        ' Centres the box vertically using integer division. For a row 16 high with a 13-pixel
        ' glyph, boxTop = (16 - 13) \ 2 = 1, so a row at Y = 32 gives a box from Y = 33 to 45,
        ' starting at X = rect.X + 1.
        boxTop = Math.Max((rect.Height - boxSize) \ 2, 0)
        ' When the glyph is taller than the row, the box is aligned to the row's bottom. For a row
        ' 10 high and a glyph 13 high, boxTop becomes 0 and then 10 - 13 = -3.
        If boxTop + boxSize > rect.Height Then
            boxTop = rect.Height - boxSize
        End If
        checkRect = New Rectangle(rect.X + shift, rect.Y + boxTop, boxSize, boxSize)
        ' With right-to-left layout, the box is mirrored to the right edge, keeping the same
        ' one-pixel inset.
        If RightToLeft = RightToLeft.Yes Then
            checkRect.X = rect.X + rect.Width - boxSize - shift
        End If
        Return checkRect.Contains(point)

    End Function

    ''' <summary>
    ''' Called from ItemCheck before the control commits the change. It loads or unloads the marker
    ''' set and returns the state that should actually be applied.
    ''' </summary>
    Private Function UpdateForItemChecked(ByVal iItem As Integer) As CheckState
        Const PROC As String = "UpdateForItemChecked"

        Dim bResult As Boolean
        Dim sMarkerSetPath As String = GetLocalObjectFile(CheckedList_LocalObjects.Items.Item(iItem))
        ' During ItemCheck, GetItemChecked still returns the old state, so negating it gives the
        ' state being requested.
        Dim bNewCheckedState As Boolean = Not CheckedList_LocalObjects.GetItemChecked(iItem)
        Dim iMarkerSet As Integer

        If bNewCheckedState Then
            UpdateForItemChecked = CheckState.Checked

            'Add it to the tree
            Dim ret As Integer = Orion_AddMarkerSet(CONTEXT_THIS, sMarkerSetPath)
            ' A negative return means the load failed. The result then falls back to Unchecked, so
            ' the box does not show a set that is not loaded.
            If ret < 0 Then
                MsgBox("MarkerSet could not be loaded.")
                UpdateForItemChecked = CheckState.Unchecked
            End If
        Else
            UpdateForItemChecked = CheckState.Unchecked

            bResult = True
            If g_ProgramMode = POSTPROCESSMODE Then
                Dim sMsg As String
                Dim mbResult As MsgBoxResult = MsgBoxResult.Ok
                ' Only in post-process mode is the set looked up in the CAP_POST context, to see
                ' whether it holds identified data.
                iMarkerSet = Orion_FindMarkerSetIndexByFileName(CAP_POST, sMarkerSetPath)

                If (iMarkerSet <> -1) Then
                    If Orion_Post_HaveMarkerSetData(iMarkerSet) <> 0 Then
                        sMsg = "Okay to remove the MarkerSet?" & vbCrLf &
                               "All identified data for this MarkerSet will become unnamed."
                        mbResult = MsgBox(sMsg, MsgBoxStyle.OkCancel)
                    End If
                End If
                ' mbResult starts as Ok, so removal goes ahead without a prompt when the set is
                ' not found or has no data. Cancel keeps the item ticked and the set loaded.
                If mbResult <> MsgBoxResult.Ok Then

                    'Set back to its current state and exit
                    CheckedList_LocalObjects.SetItemChecked(iItem, True)
                    bResult = False

                End If
            End If

            If bResult Then
                Orion_RemoveMarkerSetByFileName(CONTEXT_THIS, sMarkerSetPath)
            Else
                UpdateForItemChecked = CheckState.Checked
            End If
        End If

    End Function

    ''' <summary>
    ''' This form's handlers are detached while capture-changed is raised. Otherwise RefreshMe would
    ''' rebuild the list while the ItemCheck event that led here is still running. Me.Refresh only
    ''' repaints the form.
    ''' </summary>
    Private Sub SignalLoadedMarkerSetsChanged()

        UnregisterEventHandlers()

        coRTex.Events.RaiseOnCaptureChanged()

        RegisterEventHandlers()

        Me.Refresh()

    End Sub

    Private Sub CheckedList_LocalObjects_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedList_LocalObjects.ItemCheck
        Const PROC As String = "CheckedList_LocalObjects_ItemCheck"

        Dim bWatchingForToggle As Boolean

        ' The flag is copied and cleared before anything else, so a nested check change cannot
        ' reuse the same permission.
        bWatchingForToggle = m_bWatchForToggle
        m_bWatchForToggle = False

        If Not bWatchingForToggle Then
            'Disallow toggle
            e.NewValue = e.CurrentValue

            Exit Sub
        End If

        ' The value from UpdateForItemChecked becomes the committed state, so a failed load or a
        ' cancelled removal leaves the box as it was.
        e.NewValue = UpdateForItemChecked(e.Index)

        SignalLoadedMarkerSetsChanged()

    End Sub

    ''' <summary>
    ''' A double-click on the item text, outside the box glyph, toggles the tick. A click on the
    ''' glyph itself is left to the MouseClick handler.
    ''' </summary>
    Private Sub CheckedList_LocalObjects_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedList_LocalObjects.MouseDoubleClick
        Const PROC As String = "CheckedList_LocalObjects_MouseDoubleClick"

        Dim iClickedIndex As Integer = CheckedList_LocalObjects.IndexFromPoint(e.Location)
        If iClickedIndex = ListBox.NoMatches Then Exit Sub

        If Not ClickedCheckBox(iClickedIndex, e.Location) Then
            m_bWatchForToggle = True
            CheckedList_LocalObjects.SetItemChecked(iClickedIndex, Not CheckedList_LocalObjects.GetItemChecked(iClickedIndex))
        End If

    End Sub

    Public Sub CopyMarkersetByNameToLocalDirectory(ByVal strName As String)

        ' Names without a .mars or .prop ending get .mars appended. For example, "Walk" becomes
        ' "Walk.mars" and "Walk.prj" becomes "Walk.prj.mars".
        If (Not strName.EndsWith(".mars")) Then
            If (Not strName.EndsWith(".prop")) Then
                strName &= ".mars"
            End If
        End If

        'Find the file in the system objects dir
        If (m_SystemObjectsDir Is Nothing) Then RefreshMe()
        ' RefreshMe sets nothing while the form is hidden, so the system folder path is built here
        ' directly in that case.
        If (m_SystemObjectsDir Is Nothing) Then m_SystemObjectsDir = New IO.DirectoryInfo(g_UserFilesDir & "\SystemObjects")
        Dim sObject As String = GetSystemObjectFile(strName)

        'Select it in the list
        List_SystemObjects.SelectedItems.Clear()
        ' Contains compares the item strings exactly, case included. If nothing matches, the
        ' selection stays empty, nothing is copied, and MoveSelectedObjects only refreshes.
        If (List_SystemObjects.Items.Contains(strName)) Then
            List_SystemObjects.SelectedItem = strName
        End If

        'Use Move Local to copy this markerset
        MoveSelectedObjects(True)

    End Sub

    ''' <summary>
    ''' Only the .mars ending is recognised here; any other name gets .mars appended. The set is
    ''' loaded only if it is already in the local list, but SignalLoadedMarkerSetsChanged is raised
    ''' either way.
    ''' </summary>
    Public Sub LoadMarkersetByName(ByVal strName As String)

        If (Not strName.EndsWith(".mars")) Then
            strName &= ".mars"
        End If

        'Find the file in the local dir
        If (m_SystemObjectsDir Is Nothing) Then RefreshMe()
        Dim sObject As String

        ' The local list reflects the last visible refresh. If the form has never been shown, the
        ' list may be empty and nothing is loaded.
        If (CheckedList_LocalObjects.Items.Contains(strName)) Then
            sObject = GetLocalObjectFile(strName)

            'Add it to the tree
            Dim ret As Integer = Orion_AddMarkerSet(CONTEXT_THIS, sObject)
            If (ret < 0) Then
                MsgBox("MarkerSet could not be loaded.")
            End If

        End If

        SignalLoadedMarkerSetsChanged()

    End Sub


    ''' <summary>
    ''' Saves a listed local marker set back to its own path. The marker set index comes from
    ''' MarkerSetTools.GetMarkerSetIndex for that path, and a negative result from the save is
    ''' reported to the user.
    ''' </summary>
    Public Sub SaveMarkersetByName(ByVal strName As String)

        If (Not strName.EndsWith(".mars")) Then
            strName &= ".mars"
        End If

        'Find the file in the local dir
        If (m_SystemObjectsDir Is Nothing) Then RefreshMe()
        Dim sObject As String

        If (CheckedList_LocalObjects.Items.Contains(strName)) Then
            sObject = GetLocalObjectFile(strName)

            'Save it
            Dim ret As Integer = Orion_SaveMarkerSet(CONTEXT_THIS, MarkerSetTools.GetMarkerSetIndex(sObject), sObject)
            If (ret < 0) Then
                MsgBox("MarkerSet could not be saved.")
            End If
        End If

    End Sub

End Class
