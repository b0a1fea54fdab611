' Builds and serves the catalogue of tasks that a hot key or workflow step can be bound to. The
' tasks come from fixed built-in arrays, from script files found in the sky form's file trees, and
' from plugin types that implement MACTypes.IPane. The script and plugin arrays start as Nothing
' and are filled by UpdateSkyScriptLists and UpdatePluginPaneList; the getters and the menu
' builder call UpdateSkyScriptLists themselves, but this class never calls UpdatePluginPaneList,
' so it must run before the pane list is used. FindTaskByName turns saved names into task objects,
' while ShowAssignmentMenu rebuilds one shared context menu and passes the picked task to the
' waiting hot key through the menu's Tag. Option Compare Text makes every = comparison between
' strings here case-insensitive, while String methods such as Replace and EndsWith keep their own
' rules.
Option Compare Text

Imports System.ComponentModel

''' <summary>
''' Acts as a TypeConverter so that a property it is attached to gets a standard-values drop-down;
''' all the other members are Shared and form one process-wide registry of tasks.
''' </summary>
Friend Class HotKeyTaskList
    Inherits TypeConverter

    ''' <summary>
    ''' Returning True tells the property grid to call GetStandardValues and show a drop-down.
    ''' GetStandardValuesExclusive is not overridden, so the base returns False and values typed
    ''' outside the list are still accepted.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Only the built-in m_ActionsList names are offered; script, plugin pane and workflow tasks
    ''' never appear in this drop-down, though FindTaskByName can still resolve them.
    ''' </summary>
    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        ' Create an array of the dynamic values
        Dim MyArray(m_ActionsList.Length - 1) As String
        ' VB array bounds are inclusive, so declaring the upper bound as Length - 1 gives MyArray
        ' exactly one slot per action, filled in the same order as m_ActionsList.
        For i As Integer = 0 To m_ActionsList.Length - 1
            MyArray(i) = m_ActionsList(i).Name
        Next
        ' The collection is rebuilt on every call, so a change to m_ActionsList shows up the next
        ' time the drop-down opens.
        Return New StandardValuesCollection(MyArray)
    End Function

    '-----------------------------------------------------------------------------------
    Public Shared Function FindTaskByName(ByVal name As String) As HotKeyTask
        ' Older saved names are mapped to their current spellings before searching; for example, a
        ' setting stored as "Next Marker" is looked up as "Next Item". Under Option Compare Text
        ' these checks also match "nextframe" or "NEXT MARKER".
        If name = "NextFrame" Then name = "Next Frame"
        If name = "PrevFrame" Then name = "Prev Frame"
        If name = "Next Marker" Then name = "Next Item"
        If name = "Prev Marker" Then name = "Prev Item"
        If name = "All Named" Then name = "All Items"
        If name = "Next Raptor" Then name = "Next Insight"
        If name = "Prev Raptor" Then name = "Prev Insight"
        ' Lists are searched in a fixed order: built-in actions, script files, plugin panes, then
        ' parameterised workflow tasks. The first task whose name matches wins, so a script or
        ' pane that shares a built-in action's name is never returned here.
        ' m_ActionsForWorkflowsList is not searched.
        For Each task As HotKeyTask In m_ActionsList
            If task.Name = name Then
                Return task
            End If
        Next
        ' The script and pane arrays stay Nothing until their Update methods have run, so they are
        ' guarded. The two fixed arrays are initialised at their declarations and are used without
        ' a check.
        If (m_SkyFilesList IsNot Nothing) Then
            For Each task As HotKeyTask In m_SkyFilesList
                If task.Name = name Then
                    Return task
                End If
            Next
        End If

        If (m_PluginPanesList IsNot Nothing) Then
            For Each task As HotKeyTask In m_PluginPanesList
                If task.Name = name Then
                    Return task
                End If
            Next
        End If

        For Each task As WorkflowTask In m_ActionsWithParametersList
            If task.Name = name Then
                Return task
            End If
        Next
        ' An unknown or empty name yields the HotKeyTask.None sentinel rather than Nothing, so
        ' callers can use the result without a null check.
        Return HotKeyTask.None
    End Function

    '-----------------------------------------------------------------------------------
    Public Shared Sub AddNodeNames(ByRef Nodes As TreeNodeCollection, ByVal RemoveString As String, ByVal WhichToolStripMenuItem As ToolStripMenuItem)
        ' Walks a TreeView node collection depth-first and appends a HotKeySkyTask to
        ' m_SkyFilesList for every node whose Tag ends in ".sky". RemoveString is the root folder
        ' of that tree; it is stripped from the full path to form the displayed task name, while
        ' the full Tag path is kept as the task's second argument and WhichToolStripMenuItem
        ' becomes its menu category. m_SkyFilesList must already be a non-Nothing array, which
        ' UpdateSkyScriptLists guarantees.
        Dim strName As String

        For Each node As TreeNode In Nodes
            ' A node with no Tag is skipped together with all of its children, because recursion
            ' only happens in the Else branch below.
            If node.Tag IsNot Nothing Then
                strName = node.Tag.ToString()
                ' Lower-casing the tag makes the extension test case-insensitive, since EndsWith
                ' is not affected by Option Compare Text.
                If strName.ToLower().EndsWith(".sky") Then
                    ' This is a script file, so store it

                    ' Handle the case where we have a ..\ in the path
                    ' In this case we need to trim the skyfiles folder name from the string also.
                    Dim newRemoveString As String
                    ' Collapses only the last "..\" in the root by dropping the folder before it.
                    ' For "C:\App\bin\..\sky", LastIndexOf gives 11, so collapseIdx is 14.
                    ' Substring(0, 10) is "C:\App\bin", and cutting back to its last backslash
                    ' leaves "C:\App\". Appending Substring(14) then gives "C:\App\sky".
                    If RemoveString.Contains("..\") Then
                        Dim collapseIdx As Integer = RemoveString.LastIndexOf("..\") + 3
                        ' Subtracting 4 skips both the "..\" and the separator before it, so this
                        ' assumes the "..\" is preceded by a folder name and a backslash.
                        newRemoveString = RemoveString.Substring(0, collapseIdx - 4)
                        newRemoveString = newRemoveString.Substring(0, newRemoveString.LastIndexOf("\") + 1)
                        newRemoveString += RemoveString.Substring(collapseIdx, RemoveString.Length - collapseIdx)
                    Else
                        newRemoveString = RemoveString
                    End If

                    ' Removing the root plus either kind of separator turns
                    ' "C:\App\sky\walk\run.sky" into "walk\run.sky". String.Replace is ordinal and
                    ' case-sensitive, so Option Compare Text does not apply, and it removes every
                    ' occurrence rather than only a leading one. If the root's spelling differs
                    ' from the tag's, the full path stays as the name.
                    strName = strName.Replace(newRemoveString & "\", "").Replace(newRemoveString & "/", "")
                    ' ReDim Preserve with the current Length as the new upper bound grows the
                    ' array by exactly one slot and keeps the earlier entries. The new task goes
                    ' into that last slot, and the array is copied once for each script found.
                    ReDim Preserve m_SkyFilesList(m_SkyFilesList.Length)
                    ' Each task gets the relative display name, the full path from the tag, and
                    ' the category menu item passed in by the caller.
                    m_SkyFilesList(m_SkyFilesList.Length - 1) = New HotKeySkyTask(strName, CStr(node.Tag), WhichToolStripMenuItem)
                Else
                    ' Recurse until we find a script.
                    AddNodeNames(node.Nodes, RemoveString, WhichToolStripMenuItem)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds m_SkyFilesList from scratch using the sky form's three file trees.
    ''' SkyForm_Initialize runs first so that the trees are populated before they are read. The
    ''' array is reset to empty rather than Nothing, both to drop the tasks from the previous call
    ''' and because AddNodeNames extends it with ReDim Preserve. Local scripts are added before
    ''' global and network ones, which fixes their order in menus and task lists. It also means
    ''' FindTaskByName returns the local script first when names collide.
    ''' </summary>
    Public Shared Sub UpdateSkyScriptLists()
        frmSky.SkyForm_Initialize()

        ' External Sky files: we'll do it lazily because it needs a bit of work to
        ' query the TreeView object from the sky form.  We don't want to have to
        ' show it while the hot keys form is open, for example.
        m_SkyFilesList = New HotKeySkyTask() {}
        Dim nodes = frmSky.GetSkyFilesNodes()
        ' Local script names are made relative to the current working directory, so the names
        ' produced depend on CurDir() at the moment of the call.
        AddNodeNames(nodes, CurDir(), HotKeySkyTask.CAT_SKY_LOCAL)
        nodes = frmSky.GetSkyFilesGlobalNodes()
        AddNodeNames(nodes, frmSky.m_strGlobalSkyFolder, HotKeySkyTask.CAT_SKY_GLOBAL)
        nodes = frmSky.GetSkyFilesNetworkNodes()
        ' The global and network roots come from the sky form's configured folders. Their scripts
        ' carry the global and network categories, so each source lands in its own submenu.
        AddNodeNames(nodes, frmSky.m_strNetworkSkyFolder, HotKeySkyTask.CAT_SKY_NETWORK)
    End Sub

    ''' <summary>
    ''' Builds m_PluginPanesList from m_PluginManager.listTypes in two passes. The first pass counts
    ''' the types assignable to MACTypes.IPane, and the second fills an array of exactly that size,
    ''' keeping listTypes order. With no pane types, ReDim with an upper bound of -1 gives an empty
    ''' array rather than Nothing, so later loops over it simply run zero times.
    ''' </summary>
    Public Shared Sub UpdatePluginPaneList()
        Dim cnt As Integer = 0
        For Each type As Type In m_PluginManager.listTypes
            If (GetType(MACTypes.IPane).IsAssignableFrom(type)) Then
                cnt = cnt + 1
            End If
        Next

        ReDim m_PluginPanesList(cnt - 1)

        ' The counter is reused as the write index, so the second loop must apply the same
        ' IsAssignableFrom test as the first; otherwise the fill would not line up with the size
        ' counted.
        cnt = 0
        For Each type As Type In m_PluginManager.listTypes
            If (GetType(MACTypes.IPane).IsAssignableFrom(type)) Then
                ' Tasks are named by the type's simple Name, without its namespace. Two pane types
                ' with the same simple name therefore give tasks with equal names, and
                ' FindTaskByName can only ever return the first.
                m_PluginPanesList(cnt) = New HotKeyPluginPaneTask(type.Name)
                cnt = cnt + 1
            End If
        Next


    End Sub

    ' A hotkey is requesting that the task list be shown so that it can be added to a hotkey object
    Public Shared Sub ShowAssignmentMenu(ByVal hkBeingAssignedTo As HotKey, ByVal x As Integer, ByVal y As Integer)
        ' The menu is rebuilt on every call, so the script entries and the key bindings shown in
        ' item captions are current.
        InitializeTaskMenu()
        ' The target hot key rides in the shared menu's Tag until AssignMenuItem_Click reads it.
        ' Because there is a single menu, only one assignment can be pending at a time.
        HotKeyTaskList.m_taskMenu.Tag = hkBeingAssignedTo
        ' The x and y coordinates are relative to the hot key control, which Show also uses as the
        ' menu's owner.
        HotKeyTaskList.m_taskMenu.Show(hkBeingAssignedTo, x, y)
    End Sub

    ' Return a complete list of tasks.
    Public Shared Function GetTaskList() As List(Of HotKeyTask)
        ' Returns a new list on each call, so callers may change it without touching the shared
        ' arrays. Script tasks are refreshed first, but plugin panes reflect the last
        ' UpdatePluginPaneList call. The order matches FindTaskByName's search order, and
        ' m_ActionsForWorkflowsList is not included.
        Dim lst = New List(Of HotKeyTask)()
        UpdateSkyScriptLists()

        ' Every array is guarded here, even the two fixed ones, so any that is Nothing is simply
        ' left out of the result.
        If (m_ActionsList IsNot Nothing) Then
            lst.AddRange(m_ActionsList)
        End If
        If (m_SkyFilesList IsNot Nothing) Then
            lst.AddRange(m_SkyFilesList)
        End If
        If (m_PluginPanesList IsNot Nothing) Then
            lst.AddRange(m_PluginPanesList)
        End If
        If (m_ActionsWithParametersList IsNot Nothing) Then
            lst.AddRange(m_ActionsWithParametersList)
        End If
        Return lst
    End Function

    ' Return the list of tasks available to workflows.
    Public Shared Function GetWorkflowTaskList() As List(Of HotKeyTask)
        ' Unlike GetTaskList, this leaves out the full built-in m_ActionsList and appends the
        ' curated m_ActionsForWorkflowsList last. Workflows are thus offered only that subset of
        ' parameterless actions, alongside scripts, panes and parameterised tasks.
        Dim lst = New List(Of HotKeyTask)()
        UpdateSkyScriptLists()

        If (m_SkyFilesList IsNot Nothing) Then
            lst.AddRange(m_SkyFilesList)
        End If
        If (m_PluginPanesList IsNot Nothing) Then
            lst.AddRange(m_PluginPanesList)
        End If
        If (m_ActionsWithParametersList IsNot Nothing) Then
            lst.AddRange(m_ActionsWithParametersList)
        End If
        If (m_ActionsForWorkflowsList IsNot Nothing) Then
            lst.AddRange(m_ActionsForWorkflowsList)
        End If
        Return lst
    End Function

    ' Fill the context menu with the task list data
    Private Shared Sub InitializeTaskMenu()

        ' Clearing first stops a second opening from duplicating entries; items from the previous
        ' build are dropped along with their Click handlers. Only built-in actions, scripts and
        ' plugin panes are offered, and parameterised workflow tasks never appear in this menu.
        ' m_PluginPanesList has to be filled by UpdatePluginPaneList before this runs, because
        ' AddTaskList loops over its argument without a Nothing check.
        m_taskMenu.Items.Clear()
        AddTaskList(m_ActionsList)

        ' Scripts are refreshed just before they are added, so files created since the last build
        ' appear in the menu.
        UpdateSkyScriptLists()
        AddTaskList(m_SkyFilesList)
        AddTaskList(m_PluginPanesList)

    End Sub
    ''' <summary>
    ''' Adds one menu item per user-assignable task in list, in array order. Each item goes either
    ''' at the top level or under the task's category submenu.
    ''' </summary>
    Private Shared Sub AddTaskList(ByVal list() As HotKeyTask)
        For Each task As HotKeyTask In list
            ' Tasks not meant for users are skipped so they cannot be bound from the menu, even
            ' though FindTaskByName still resolves them.
            If Not task.IsUserAssignable Then
                Continue For
            End If
            Dim strTaskName As String = task.Name
            Dim hk As HotKey = Nothing
            Dim mod_ As Keys
            ' FindHotKeyByTask fills hk and mod_ by reference with the key already bound to this
            ' task. When such a key exists, the caption gains it in parentheses, as "Copy (…)"
            ' with the text from MakeHotKeyString. The None task never gets a suffix, even if a
            ' key is bound to it.
            If GlobalScope.g_HotKeysForm.FindHotKeyByTask(task, hk, mod_) AndAlso Not task.Name = HotKeyTask.None.Name Then
                strTaskName &= " (" & GlobalScope.g_HotKeysForm.MakeHotKeyString(hk, mod_) & ")"
            End If
            Dim taskMenuItem As New ToolStripMenuItem(strTaskName)
            ' The task object itself is stored in Tag, so the click handler can assign it without
            ' a name lookup.
            taskMenuItem.Tag = task
            AddHandler taskMenuItem.Click, AddressOf AssignMenuItem_Click
            ' Category items are shared ToolStripMenuItem objects, such as the
            ' HotKeySkyTask.CAT_SKY_* items for scripts, and are reused across rebuilds.
            Dim taskCategory As ToolStripMenuItem = task.Category
            If taskCategory Is Nothing Then
                m_taskMenu.Items.Add(taskMenuItem)
            Else
                ' Items.Clear in InitializeTaskMenu detaches a category from the menu but leaves
                ' its old children in place. The first task of each category in a rebuild
                ' therefore clears the drop-down before re-adding the category, while later tasks
                ' of the same category find it already present and just append.
                If Not m_taskMenu.Items.Contains(taskCategory) Then
                    taskCategory.DropDownItems.Clear()
                    m_taskMenu.Items.Add(taskCategory)
                End If
                taskCategory.DropDownItems.Add(taskMenuItem)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Handles a click on any task item. It applies the item's task to the hot key stored by
    ''' ShowAssignmentMenu, repaints that hot key, and clears the pending target.
    ''' </summary>
    Private Shared Sub AssignMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim hkBeingAssignedTo As HotKey = CType(m_taskMenu.Tag, HotKey)
        Dim taskMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        hkBeingAssignedTo.SetTask(CType(taskMenuItem.Tag, HotKeyTask))
        ' Invalidate makes the hot key control repaint, so its new task shows immediately.
        hkBeingAssignedTo.Invalidate()
        ' Clearing Tag drops the menu's reference to the hot key once the assignment is done.
        m_taskMenu.Tag = Nothing
    End Sub

    ''' <summary>
    ''' One context menu is shared by every hot key; InitializeTaskMenu rebuilds its Items, and its
    ''' Tag holds the hot key awaiting a choice.
    ''' </summary>
    Private Shared m_taskMenu As New ContextMenuStrip


    ''' <summary>
    ''' Script-file tasks. This is Nothing until UpdateSkyScriptLists first runs and is then
    ''' replaced wholesale on each call, so anyone holding the old array keeps a stale copy.
    ''' </summary>
    Public Shared m_SkyFilesList() As HotKeySkyTask
    ' This array contains all the custom plugin panes.
    Public Shared m_PluginPanesList() As HotKeyTask

    ' These are the task that are currently allowable for the workflow item
    Public Shared m_ActionsWithParametersList() As WorkflowTask = { _
                                                    WorkflowTask.SetEventOnFrame, _
                                                    WorkflowTask.SetEventOnCurrentFrame, _
                                                    WorkflowTask.AutoDiscoverAllEvents, _
                                                    WorkflowTask.AutoZeroForcePlates, _
                                                    WorkflowTask.ZeroForcePlateWithOption, _
                                                    WorkflowTask.SetCaptureName, _
                                 WorkflowTask.SetRecordDuration, _
                                                     WorkflowTask.SelectPane, _
                                                     WorkflowTask.SetPanelLayout, _
                                                     WorkflowTask.SetTrackingEnabled, _
                                                     WorkflowTask.SetIdentifyingEnabled, _
                                                     WorkflowTask.SetCalcSkeletonEnabled, _
                                                     WorkflowTask.SetDetectEventsEnabled, _
                                                     WorkflowTask.SetUseVMFill, _
                                                     WorkflowTask.SetSaveANB, _
                                                     WorkflowTask.SetSaveAVI, _
                                                     WorkflowTask.SetSaveCGV, _
                                                     WorkflowTask.SetSaveEVT, _
                                                     WorkflowTask.SetSaveGTR, _
                                                     WorkflowTask.SetSaveTRB, _
                                                     WorkflowTask.SetSaveTRC, _
                                                     WorkflowTask.SetSaveWAV, _
                                                      WorkflowTask.SaveMarkerset, _
                                                      WorkflowTask.LoadLocalMarkerSet, _
                                                      WorkflowTask.CopyMSFromSysObjects, _
                                                      WorkflowTask.SelectCaptureControlTab, _
                                                     WorkflowTask.SelectMarkerByName, _
                                                     WorkflowTask.SelectMarkersetByIndex, _
                                                     WorkflowTask.SelectMarkersetByName, _
                                                     WorkflowTask.SelectMarkerByIndex, _
                                                     WorkflowTask.SetForcePlateNumbersEnabled, _
                                                     WorkflowTask.SetForcePlateMomentsEnabled, _
                                                     WorkflowTask.SetForceVectorScale, _
                                                     WorkflowTask.SetJointForcesEnabled, _
                                                     WorkflowTask.SetGlobalCOMEnabled, _
                                                     WorkflowTask.SetJointMomentsEnabled, _
                                                     WorkflowTask.SetJointForcesEnabled, _
                                                     WorkflowTask.SetGravityVectorEnabled, _
                                                     WorkflowTask.SetAngularAccelerationEnabled, _
                                                     WorkflowTask.SetAngularVelocityEnabled, _
                                                     WorkflowTask.SetLinearAccelerationEnabled, _
                                                     WorkflowTask.SetLinearVelocityEnabled, _
                                                     WorkflowTask.ChangeSceneOrientation, _
                                                     WorkflowTask.ChangeSceneOrigin, _
                                                     WorkflowTask.SetSceneFile, _
                                                     WorkflowTask.SetDrawingSceneEnabled, _
                                                     WorkflowTask.SetDrawingVolumeEnabled, _
                                                     WorkflowTask.SetDrawingFloorEnabled, _
                                                     WorkflowTask.ShowCameraCoverageMinCameras, _
                                                     WorkflowTask.SetDrawingCameraCoverageEnabled, _
                                                     WorkflowTask.SetStudioCameraDepthOfField, _
                                                     WorkflowTask.SetShowStudioCameraEnabled, _
                                                     WorkflowTask.SetCameraDepthOfField, _
                                                     WorkflowTask.SetShowCameraFieldOfViewEnabled, _
                                                     WorkflowTask.SetShowCameraRaysEnabled, _
                                                     WorkflowTask.SetShowCamerasEnabled, _
                                                     WorkflowTask.LoadCaptureFile, _
                                                     WorkflowTask.LoadCaptureFileLive, _
                                                     WorkflowTask.PackageCapture, _
                                                     WorkflowTask.LoadEventDefs, _
                                                     WorkflowTask.SetShow3dMarkers, _
                                                     WorkflowTask.SetShow3dLinks, _
                                                     WorkflowTask.SetShow3dMarkerSetNames, _
                                                     WorkflowTask.SetShow3dMarkerNumbers, _
                                                     WorkflowTask.SetShow3dMarkerNames, _
                                                     WorkflowTask.SetShow3dTrajectory, _
                                                     WorkflowTask.SetShow3dVirtualMarkers, _
                                                     WorkflowTask.SetShow3dUnnamedMarkers, _
                                                     WorkflowTask.SetShow3dSkeleton, _
                                                     WorkflowTask.SetShow3dSkin, _
                                                     WorkflowTask.SetShow3dSkeletonAxes, _
                                                     WorkflowTask.SetShow3dForces, _
                                                     WorkflowTask.SetShow3dBackCalc, _
                                                     WorkflowTask.SetShow3dModelPose, _
                                                     WorkflowTask.SetShowViewKeepCentered, _
                                                     WorkflowTask.SetShowViewMirrored, _
                                                     WorkflowTask.SetShowViewAutoRotate, _
                                                     WorkflowTask.SetShowViewRelativeViewing, _
                                                     WorkflowTask.SetSegmentXOffset, _
                                                     WorkflowTask.SetSegmentYOffset, _
                                                     WorkflowTask.SetSegmentZOffset, _
                                                     WorkflowTask.PauseWorkflow, _
                                                     WorkflowTask.NewSession, _
                                                     WorkflowTask.PackageCapturePopup, _
                                                     WorkflowTask.PopupC3DDialog, _
                                                     WorkflowTask.PopupExportOptions, _
                                                     WorkflowTask.PopupPackageCapture, _
                                                     WorkflowTask.PopupHTRDialog, _
                                                     WorkflowTask.PopupCRCDialog, _
                                                     WorkflowTask.PopupKINDialog, _
                                                     WorkflowTask.PopupForcesDialog, _
                                                     WorkflowTask.PopupSIMMDialog, _
                                                     WorkflowTask.PopupADDDialog, _
                                                     WorkflowTask.PopupAppendSkeletonToFBX, _
                                                     WorkflowTask.PopupImportC3DDialog, _
                                                     WorkflowTask.PopupImportANCDialog, _
                                                     WorkflowTask.CreateOrthoTrakSkeleton, _
                                                     WorkflowTask.CreateSkeletonFromSkin, _
                                                     WorkflowTask.PopupImportSkeletonFromHTRDialog, _
                                                     WorkflowTask.UpdateSkeletonFromHTRFile, _
                                                     WorkflowTask.SaveCaptureFileMenuOption, _
                                                     WorkflowTask.SaveSetup, _
                                                     WorkflowTask.PopupSaveSetupAs, _
                                                     WorkflowTask.LoadSystemSetup, _
                                                     WorkflowTask.PopupLoadSetup, _
                                                     WorkflowTask.PopupLoadGraphsFile, _
                                                     WorkflowTask.ExportGraphDataRange, _
                                                     WorkflowTask.SetAnalogFrameRateMultiplier, _
                                                     WorkflowTask.SetFrameRate, _
                                                     WorkflowTask.ExportGraphData, _
                                                     WorkflowTask.ReplaceMainMarkerSet, _
                                                     WorkflowTask.RemoveMarkerSet, _
                                                     WorkflowTask.RemoveSelectedMarkerSet, _
                                                     WorkflowTask.LoadGaitGraphs, _
                                                     WorkflowTask.LoadBatGraphs, _
                                                     WorkflowTask.LoadPitchGraphs, _
                                                     WorkflowTask.ConnectToCameras _
                                                     }


    ''' <summary>
    ''' Built-in tasks without parameters that workflows may use. It is read only by
    ''' GetWorkflowTaskList, not searched by FindTaskByName, and its order is the order in which
    ''' these tasks are listed for workflows.
    ''' </summary>
    Public Shared m_ActionsForWorkflowsList() As HotKeyTask = { _
                                                               HotKeyTask.VideoData, _
                                                               HotKeyTask.TwoDData, _
                                                               HotKeyTask.ThreeDData, _
                                                               HotKeyTask.ThreeDDataPX, _
                                                               HotKeyTask.ThreeDDataPY, _
                                                               HotKeyTask.ThreeDDataPZ, _
                                                               HotKeyTask.ThreeDDataMX, _
                                                               HotKeyTask.ThreeDDataMY, _
                                                               HotKeyTask.ThreeDDataMZ, _
                                                               HotKeyTask.XYZData, _
                                                               HotKeyTask.AnalogData, _
                                                               HotKeyTask.HTRData, _
                                                               HotKeyTask.AnalysisData, _
                                                               HotKeyTask.DocData, _
                                                               HotKeyTask.WebData, _
                                                               HotKeyTask.PresGraphData, _
                                                               HotKeyTask.EmptyData, _
                                                               HotKeyTask.ADDData, _
                                                               HotKeyTask.ToggleRecord, _
                                                               HotKeyTask.StartRecord, _
                                                               HotKeyTask.StopRecord, _
                                                               HotKeyTask.PlayForward, _
                                                               HotKeyTask.PlayBackward, _
                                                               HotKeyTask.ResetIDs, _
                                                               HotKeyTask.TimeZoomBackwardFrames, _
                                                               HotKeyTask.TimeZoomForwardFrames, _
                                                               HotKeyTask.TimeZoomCurrentFrame, _
                                                               HotKeyTask.TimeZoomVisibleFrames, _
                                                               HotKeyTask.TimeZoomAllFrames, _
                                                               HotKeyTask.GraphicsOnly, _
                                                               HotKeyTask.Show2dRawData, _
                                                               HotKeyTask.Show2dRawCent, _
                                                               HotKeyTask.Show2dCorrCent, _
                                                               HotKeyTask.Show2dNames, _
                                                               HotKeyTask.Show2dNumbers, _
                                                               HotKeyTask.Show2dFloor, _
                                                               HotKeyTask.Show2dGreyscale, _
                                                               HotKeyTask.Unzoom, _
                                                               HotKeyTask.ZoomFramesIn, _
                                                               HotKeyTask.ZoomFramesOut, _
                                                               HotKeyTask.FirstFrame, _
                                                               HotKeyTask.LastFrame, _
                                                               HotKeyTask.PrevFrame, _
                                                               HotKeyTask.NextFrame, _
                                                               HotKeyTask.ZoomAll, _
                                                               HotKeyTask.ZoomSelected, _
                                                               HotKeyTask.UnZoomSelected, _
                                                               HotKeyTask.ToggleOnePane, _
                                                               HotKeyTask.NextItem, _
                                                               HotKeyTask.PrevItem, _
                                                               HotKeyTask.AllItems, _
                                                               HotKeyTask.PrevCamera, _
                                                               HotKeyTask.NextCamera, _
                                                               HotKeyTask.AllCameras, _
                                                               HotKeyTask.ToggleFocus, _
                                                               HotKeyTask.SetFocusingCamera, _
                                                               HotKeyTask.StartFocusing, _
                                                               HotKeyTask.PrevRaptor, _
                                                               HotKeyTask.NextRaptor, _
                                                               HotKeyTask.PrevMarkerSet, _
                                                               HotKeyTask.NextMarkerSet, _
                                                               HotKeyTask.CalciumTranslate, _
                                                               HotKeyTask.CalciumRotationAxis, _
                                                               HotKeyTask.CalciumRotationAngle, _
                                                               HotKeyTask.CalciumAttachments, _
                                                               HotKeyTask.CalciumJointEditor, _
                                                               HotKeyTask.PopupSettings, _
                                                               HotKeyTask.PopupSky, _
                                                               HotKeyTask.PopupTimeLines, _
                                                               HotKeyTask.PopupVMDefs, _
                                                               HotKeyTask.PopupNewSubject, _
                                                               HotKeyTask.PopupForcePlates, _
                                                               HotKeyTask.PopupMassModelEditor, _
                                                               HotKeyTask.PopupQuickFiles, _
                                                               HotKeyTask.PopupForcePlateEditor, _
                                                               HotKeyTask.PopupRefVideoCalib, _
                                                               HotKeyTask.PopupEventEditor, _
                                                               HotKeyTask.PopupEventTimeLine, _
                                                               HotKeyTask.PopupCalibrationWizard, _
                                                               HotKeyTask.QuickID, _
                                                               HotKeyTask.MarkerID, _
                                                               HotKeyTask.TemplateID, _
                                                               HotKeyTask.CreateTemplate, _
                                                               HotKeyTask.Rectify, _
                                                               HotKeyTask.RectifyUnnamed, _
                                                               HotKeyTask.TemplateRectify, _
                                                               HotKeyTask.RBRectify, _
                                                               HotKeyTask.Cut, _
                                                               HotKeyTask.DeleteOutside, _
                                                               HotKeyTask.Copy, _
                                                               HotKeyTask.Paste, _
                                                               HotKeyTask.Undo, _
                                                               HotKeyTask.JoinLinear, _
                                                               HotKeyTask.JoinCubic, _
                                                               HotKeyTask.JoinVirtual, _
                                                               HotKeyTask.JoinRB, _
                                                               HotKeyTask.Exchange, _
                                                               HotKeyTask.SearchForNext, _
                                                               HotKeyTask.SearchForPrev, _
                                                               HotKeyTask.Smooth, _
                                                               HotKeyTask.MakeUnnamed, _
                                                               HotKeyTask.DeleteUnnamed, _
                                                               HotKeyTask.HideMarker, _
                                                               HotKeyTask.UnhideMarker, _
                                                               HotKeyTask.CalcVMs, _
                                                               HotKeyTask.CalcSkel, _
                                                               HotKeyTask.CalcKin, _
                                                               HotKeyTask.CalcAll _
                                                               }

    ''' <summary>
    ''' Master list of built-in hot key tasks, with HotKeyTask.None first. It supplies, in this
    ''' order, the property-grid drop-down, the first and highest-priority search in FindTaskByName,
    ''' the top of the assignment menu and the start of GetTaskList. A task added here appears in
    ''' all of them, though the menu still skips tasks whose IsUserAssignable is False.
    ''' </summary>
    Public Shared m_ActionsList() As HotKeyTask = {HotKeyTask.None, HotKeyTask.PanelHelp, HotKeyTask.EscapeKeyHandler, HotKeyTask.VideoData, HotKeyTask.TwoDData, _
                                                   HotKeyTask.ThreeDData, HotKeyTask.ThreeDDataPX, HotKeyTask.ThreeDDataPY, HotKeyTask.ThreeDDataPZ, _
                                                   HotKeyTask.ThreeDDataMX, HotKeyTask.ThreeDDataMY, HotKeyTask.ThreeDDataMZ, HotKeyTask.XYZData, _
                                                   HotKeyTask.AnalogData, HotKeyTask.HTRData, HotKeyTask.AnalysisData, HotKeyTask.DocData, _
                                                   HotKeyTask.WebData, HotKeyTask.PresGraphData, HotKeyTask.EmptyData, _
                                                   HotKeyTask.ToggleRecord, HotKeyTask.StartRecord, HotKeyTask.StopRecord, _
                                                   HotKeyTask.PlayForward, HotKeyTask.PlayBackward, HotKeyTask.ResetIDs, HotKeyTask.ZeroForcePlates, _
                                                   HotKeyTask.TimeZoomBackwardFrames, HotKeyTask.TimeZoomForwardFrames, HotKeyTask.TimeZoomCurrentFrame, _
                                                   HotKeyTask.TimeZoomVisibleFrames, HotKeyTask.TimeZoomAllFrames, HotKeyTask.GraphicsOnly, _
                                                   HotKeyTask.CenterSelection, HotKeyTask.KeepCentered, HotKeyTask.Show2dRawData, _
                                                   HotKeyTask.Show2dRawCent, HotKeyTask.Show2dCorrCent, HotKeyTask.Show2dNames, HotKeyTask.Show2dNumbers, _
                                                   HotKeyTask.Show2dFloor, HotKeyTask.Show2dGreyscale, HotKeyTask.Show3dMarkers, HotKeyTask.Show3dLinks, _
                                                   HotKeyTask.Show3dMarkerSetNames, HotKeyTask.Show3dMarkerNames, HotKeyTask.Show3dMarkerNumbers, _
                                                   HotKeyTask.Show3dTrajectory, HotKeyTask.Show3dVirtualMarkers, HotKeyTask.Show3dUnnamedMarkers, _
                                                   HotKeyTask.Show3dSkeleton, HotKeyTask.Show3dSkin, HotKeyTask.Show3dAxes, HotKeyTask.Show3dForces, _
                                                   HotKeyTask.Show3dBackCalc, HotKeyTask.Show3dModelPose, HotKeyTask.Unzoom, _
                                                   HotKeyTask.ZoomFramesIn, HotKeyTask.ZoomFramesOut, HotKeyTask.FirstFrame, HotKeyTask.LastFrame, _
                                                   HotKeyTask.PrevFrame, HotKeyTask.NextFrame, HotKeyTask.ZoomAll, HotKeyTask.ZoomSelected, _
                                                   HotKeyTask.UnZoomSelected, HotKeyTask.ToggleOnePane, _
                                                   HotKeyTask.NextItem, HotKeyTask.PrevItem, HotKeyTask.AllItems, _
                                                   HotKeyTask.PrevCamera, HotKeyTask.NextCamera, HotKeyTask.AllCameras, HotKeyTask.ToggleFocus, _
                                                   HotKeyTask.SetFocusingCamera, HotKeyTask.StartFocusing, HotKeyTask.PrevRaptor, HotKeyTask.NextRaptor, _
                                                   HotKeyTask.PrevMarkerSet, HotKeyTask.NextMarkerSet, HotKeyTask.CalciumTranslate, HotKeyTask.CalciumRotationAxis, _
                                                   HotKeyTask.CalciumRotationAngle, HotKeyTask.CalciumAttachments, HotKeyTask.CalciumJointEditor, _
                                                   HotKeyTask.SkBRXOffset, HotKeyTask.SkBRYOffset, HotKeyTask.SkBRZOffset, _
                                                   HotKeyTask.PopupSettings, HotKeyTask.PopupSky, HotKeyTask.PopupTimeLines, HotKeyTask.PopupVMDefs, _
                                                   HotKeyTask.PopupNewSubject, HotKeyTask.PopupForcePlates, HotKeyTask.PopupMassModelEditor, _
                                                   HotKeyTask.PopupQuickFiles, HotKeyTask.PopupForcePlateEditor, _
                                                   HotKeyTask.PopupRefVideoCalib, HotKeyTask.PopupEventEditor, HotKeyTask.PopupEventTimeLine, _
                                                   HotKeyTask.PopupCalibrationWizard, _
                                                   HotKeyTask.QuickID, HotKeyTask.MarkerID, HotKeyTask.TemplateID, HotKeyTask.CreateTemplate, _
                                                   HotKeyTask.Rectify, HotKeyTask.RectifyUnnamed, HotKeyTask.TemplateRectify, HotKeyTask.RBRectify, _
                                                   HotKeyTask.Cut, HotKeyTask.DeleteOutside, HotKeyTask.Copy, HotKeyTask.Paste, HotKeyTask.Undo, _
                                                   HotKeyTask.JoinLinear, HotKeyTask.JoinCubic, HotKeyTask.JoinVirtual, HotKeyTask.JoinRB, _
                                                   HotKeyTask.Exchange, HotKeyTask.SearchForNext, HotKeyTask.SearchForPrev, HotKeyTask.Smooth, _
                                                   HotKeyTask.MakeUnnamed, HotKeyTask.DeleteUnnamed, HotKeyTask.HideMarker, HotKeyTask.UnhideMarker, _
                                                   HotKeyTask.CalcVMs, HotKeyTask.CalcSkel, HotKeyTask.CalcKin, HotKeyTask.CalcAll}

End Class
