' Lists the engine's events and cycles in a grid, shows the selected definitions in a property
' editor, and lists the scripts attached to events in a second grid. The grid builds its rows
' through the GetNumberOfItems and GetItem callbacks. Events take the first rows and cycles follow
' them. Every edit goes to the engine first and then calls RefreshMe or UpdateMe, which re-sync
' the event grid, the property editor and the script list, skipping the control that raised the
' change. Option Compare Text makes the string "=" comparisons here case-insensitive, so names
' that differ only in case count as equal.
Option Compare Text

Friend Class EventDefPopup

    Public Sub New()
        InitializeComponent()
        ' The lambda calls RefreshMe with no sender, so every capture change reloads all three
        ' views from the engine.
        coRTex.Events.CaptureChangedSubscribe(Sub() RefreshMe())
    End Sub

    ''' <summary>
    ''' Registering the grid callbacks, the extra columns and the custom property editors before the
    ''' final RefreshMe means the first objects handed to m_Editor already use these editors.
    ''' </summary>
    Public Sub Me_Load() Handles MyBase.Load

        ' Setup the grid
        m_EventGrid.ConfigureGrid(AddressOf GetNumberOfItems, AddressOf GetItem, Nothing, Nothing, Nothing, Nothing)
        ' List of additional properties
        m_EventGrid.AddAdditionalProperty(My.Resources.strMarkerSet, GetType(BFTDef).GetProperty("MarkerSet", GetType(String)))
        ' The live column exists only under the live-mode license, so the column set differs
        ' between installs. The properties are looked up by string name, so renaming them on
        ' BFTDef makes GetProperty return Nothing.
        If GlobalScope.IsBioFeedTrakLicensed() Then
            m_EventGrid.AddAdditionalProperty(My.Resources.strLive, GetType(BFTDef).GetProperty("EnabledForLive_String", GetType(String)))
        End If
        m_EventGrid.AddAdditionalProperty(My.Resources.strPost, GetType(BFTDef).GetProperty("EnabledForPost_String", GetType(String)))
        m_EventGrid.ColHeaderText1 = My.Resources.strType
        ' The type cells get their text only while painting, too late for sizing the column to them.
        m_EventGrid.Index.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ' With autosizing off, this fixed width in pixels has to fit the longest type text on its
        ' own.
        m_EventGrid.Index.Width = 95

        ' If not licensed, indicate this in the window title
        If Not GlobalScope.IsBioFeedTrakLicensed() Then
            ' This runs in Load, so the unlicensed note is appended to the title once per load of
            ' the form.
            Me.Text = Me.Text & " (" & My.Resources.strUnlicensedForLiveMode & ")"
        End If

        ' Disable the camtrak button if not licensed
        If Not GlobalScope.IsCameraTrackerLicensed() Then
            ' Hiding the button is the only guard here, because btnAddCamTrak_Click itself does no
            ' license check.
            Me.btnAddCamTrak.Visible = False
        End If

        ' Configure the property grid to support the variable and script options
        Dim variableSettings = New DevComponents.DotNetBar.PropertySettings("Variable")
        ' Each PropertySettings entry is matched to a property by the name passed to its
        ' constructor, so "Variable", "Script" and "MarkerSet" must match property names on the
        ' selected definitions.
        variableSettings.ValueEditor = New DataVariablePropertyEditor(New ThresholdEventDataVariableEditingContext)
        m_Editor.PropertySettings.Add(variableSettings)

        Dim scriptSettings = New DevComponents.DotNetBar.PropertySettings("Script")
        scriptSettings.ValueEditor = New EventScriptPropertyEditor
        m_Editor.PropertySettings.Add(scriptSettings)

        Dim markerSetSettings = New DevComponents.DotNetBar.PropertySettings("MarkerSet")
        markerSetSettings.ValueEditor = New EventMarkerSetNamePropertyEditor
        m_Editor.PropertySettings.Add(markerSetSettings)

        RefreshMe()
    End Sub

    ''' <summary>
    ''' Clearing the engine selection before refreshing means a reopened popup does not carry over
    ''' the definitions selected earlier.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        ClearSelection()
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Sender names the control that caused the change, and that control is not rebuilt while it is
    ''' still raising its own event. For example, a property edit passes m_Editor, so only the grid
    ''' and the script list reload. The script grid always reloads, because any edit may change an
    ''' event's Script property.
    ''' </summary>
    Public Sub RefreshMe(Optional ByVal Sender As Object = Nothing)
        If Sender IsNot m_EventGrid Then m_EventGrid.RefreshMe()
        If Sender IsNot m_Editor Then RefreshPropertyGrid()
        RefreshScriptGrid()
    End Sub

    ''' <summary>
    ''' Follows the same skipping rule as RefreshMe, but asks the grid for UpdateMe instead of a
    ''' full RefreshMe. Property edits in the editor reach this path.
    ''' </summary>
    Public Sub UpdateMe(Optional ByVal Sender As Object = Nothing)
        If Sender IsNot m_EventGrid Then m_EventGrid.UpdateMe()
        If Sender IsNot m_Editor Then RefreshPropertyGrid()
        RefreshScriptGrid()
    End Sub

    ''' <summary>
    ''' Indexes element 0 directly, so callers need at least one object selected in the editor.
    ''' </summary>
    Public Function GetFirstSelectedObject() As Def
        Dim SelectedObjects = m_Editor.SelectedObjects
        Return SelectedObjects(0)
    End Function

    ''' <summary>
    ''' The whole grid selection goes to the editor as an array, so every selected definition is
    ''' shown at once. Refresh then redraws the values from those objects.
    ''' </summary>
    Private Sub RefreshPropertyGrid()
        Dim Defs As List(Of Def) = m_EventGrid.GetSelectedDefs
        m_Editor.SelectedObjects = Defs.ToArray()
        m_Editor.Refresh()
    End Sub

    ''' <summary>
    ''' Determines whether the scripts for events will be automatically loaded.
    ''' </summary>
    Public Property AutoLoad() As Boolean
        Get
            ' The checkbox itself holds this setting, so reading the property returns what the
            ' user last ticked. ReadExtras and WriteExtras persist it through this property.
            Return cbAutoLoadScript.Checked
        End Get
        Set(ByVal value As Boolean)
            cbAutoLoadScript.Checked = value
        End Set
    End Property

#Region "Fill list of events"

    ''' <summary>
    ''' The engine is asked on every call, so the row count follows additions and removals without
    ''' any cached count.
    ''' </summary>
    Private Function GetNumberOfItems() As Integer
        Dim nEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        Dim nGroups As Integer = EVaRT_dll_Declarations.Events_GetNumberOfCycles()
        Return nEvents + nGroups
    End Function

    ''' <summary>
    ''' Rows below the event count are events, and the rest are cycles offset by that count. For
    ''' example, with 5 events and 2 cycles, rows 0 to 4 are events 0 to 4, row 5 is cycle 0 and row
    ''' 6 is cycle 1. AddNewCycle depends on this layout.
    ''' </summary>
    Private Function GetItem(ByVal iItem As Integer) As Def
        Dim nEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        If iItem < nEvents Then
            Return EventDef.MakeEventDef(iItem)
        Else
            Return New CycleDef(iItem - nEvents)
        End If
    End Function

#End Region

    ''' <summary>
    ''' The event's sender is passed on, so when it is m_Editor, UpdateMe refreshes the grid and
    ''' scripts without reloading the editor that is mid-edit.
    ''' </summary>
    Private Sub m_Editor_PropertyValueChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles m_Editor.PropertyValueChanged
        UpdateMe(sender)
    End Sub

#Region "Script wiring"

    ''' <summary>
    ''' Registers every script path that events reference and then rebuilds the script grid to show
    ''' their timestamps and errors. Unlike AutoCompileScripts, this runs whatever the AutoLoad
    ''' setting is and writes nothing to the status bar.
    ''' </summary>
    Private Sub btnCompile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompile.Click
        Dim scripts As List(Of String) = GetEventScriptList()
        For Each script In scripts
            ScriptInterop.RegisterScript(script)
        Next
        RefreshScriptGrid()
    End Sub

#End Region

#Region "Edit Events"

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal args As EventArgs) Handles btnRemove.Click
        RemoveSelection()
        ' Asks the main display to redraw so it stops showing the removed items.
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub

    ''' <summary>
    ''' RefreshMe runs first so the grid has a row for the new event before the engine selects it.
    ''' SelectionChanged and RefreshPropertyGrid then carry that selection into the grid and the
    ''' editor. The returned engine index is what the group-building buttons collect.
    ''' </summary>
    Private Function CreateEvent(ByVal [Type] As DataTypes.EventType, _
                                 ByVal GaitType As DataTypes.GaitEventType) As Integer
        Dim index As Integer = EVaRT_dll_Declarations.Events_CreateNewEvent([Type], GaitType)
        RefreshMe()
        EVaRT_dll_Declarations.Events_SetEventSelection(index, -1) ' Select new event
        m_EventGrid.SelectionChanged() ' Refresh sorting
        RefreshPropertyGrid() ' Show properties
        Return index
    End Function

    Private Function AddNewCycle() As Integer
        ' The event count is read before the cycle is created, because it is the row offset for
        ' cycles. For example, with 4 events and a new cycle at index 2, the cycle's row is 6.
        Dim iFirstNewEvent As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        Dim index As Integer = EVaRT_dll_Declarations.Events_CreateNewCycle()
        RefreshMe()
        EVaRT_dll_Declarations.Events_SetEventSelection(-1, -1)
        m_EventGrid.SelectionChanged()
        ' The row for a cycle is the event count plus its cycle index, the same layout GetItem
        ' uses. Event selection is cleared first, in the engine and the grid, so only the new
        ' cycle stays selected.
        m_EventGrid.SetRowSelected(iFirstNewEvent + index, True)
        RefreshPropertyGrid()
        Return index
    End Function

    ''' <summary>
    ''' Gathers the selected cycles and events, widens the events to whole groups, then deletes
    ''' cycles, events and groups, each from the highest index down.
    ''' </summary>
    Private Sub RemoveSelection()
        ' Make lists of the indices of the selected events, cycles and affected groups
        Dim selectedEvents As New List(Of Integer)
        Dim selectedCycles As New List(Of Integer)
        Dim selectedGroups As New List(Of Integer)

        Dim selectedDefs = m_EventGrid.GetSelectedDefs()
        For i = selectedDefs.Count - 1 To 0 Step -1
            Dim selectedDef = selectedDefs(i)
            ' Selected definitions that are neither a CycleDef nor an EventDef are left out of the
            ' removal.
            If TypeOf selectedDef Is CycleDef Then
                Dim cycle = DirectCast(selectedDef, CycleDef)
                selectedCycles.Add(cycle.Index)
            ElseIf TypeOf selectedDef Is EventDef Then
                Dim evt = DirectCast(selectedDef, EventDef)
                selectedEvents.Add(evt.Index)
            End If
        Next

        ' Determine the list of all events that need to removed from groups
        Dim eventsInSelectedGroups As New List(Of Integer)(selectedEvents)
        ' The loop walks a copy, because selectedEvents grows inside it and enumerating a List
        ' while adding to it throws. Events pulled in from groups are not scanned again for
        ' further groups. For example, selecting event 3 in group 1, which holds events 3, 4 and
        ' 5, adds events 4 and 5 and queues group 1.
        For Each index In eventsInSelectedGroups
            ' Find all groups containing this event
            Dim nGroups As Integer = EVaRT_dll_Declarations.Events_GetNumberOfGroups()
            For iGroup = 0 To nGroups - 1
                ' Any nonzero return from the engine counts as the group containing the event.
                If EVaRT_dll_Declarations.Events_GroupContainsEvent(iGroup, index) <> 0 Then
                    If Not selectedGroups.Contains(iGroup) Then
                        selectedGroups.Add(iGroup)
                    End If

                    ' Get other events in this group as well
                    Dim nEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEventsInGroup(iGroup)
                    For iEventInGroup = 0 To nEvents - 1
                        Dim iEvent As Integer = EVaRT_dll_Declarations.Events_GetEventInGroup(iGroup, iEventInGroup)
                        If Not selectedEvents.Contains(iEvent) Then
                            selectedEvents.Add(iEvent)
                        End If
                    Next
                End If
            Next
        Next

        ' Delete cycles
        selectedCycles.Sort()
        For iSelection As Integer = selectedCycles.Count - 1 To 0 Step -1                                'Handle the higher indices first, so that deleting this cycle will not affect other indices
            EVaRT_dll_Declarations.Events_DestroyCycle(selectedCycles.Item(iSelection))
        Next

        ' Delete events
        selectedEvents.Sort()
        For iSelection As Integer = selectedEvents.Count - 1 To 0 Step -1                                'Handle the higher indices first, so that deleting this event will not affect other indices
            Dim iEvent As Integer = selectedEvents.Item(iSelection)
            EVaRT_dll_Declarations.Events_DestroyEvent(iEvent)
        Next

        ' destroy all unneeded groups
        selectedGroups.Sort()
        ' Groups are destroyed last, after their member events, and from the highest index down,
        ' like the cycles and events.
        For iIndex As Integer = selectedGroups.Count - 1 To 0 Step -1
            EVaRT_dll_Declarations.Events_DestroyGroup(selectedGroups(iIndex))
        Next

        ' The old selection indices no longer match the shifted items, so the selection is
        ' dropped. ClearSelection then refreshes the views.
        ClearSelection()
        RefreshMe()
    End Sub

#End Region

    ''' <summary>
    ''' Only events are scanned, not cycles. Each non-empty Script value goes through
    ''' GlobalScope.UniqueAdd. The resulting list is what the compile button, RefreshScriptGrid and
    ''' AutoCompileScripts iterate.
    ''' </summary>
    Public Function GetEventScriptList() As List(Of String)
        Dim retVal As New List(Of String)

        ' Collect all scripts attached to events
        Dim nEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        For iEvent As Integer = 0 To nEvents - 1
            Dim vt As Object = Nothing
            Dim scriptPath As String
            EVaRT_dll_Declarations.Events_GetEventProperty(iEvent, "Script", vt)
            scriptPath = CStr(vt)
            If scriptPath.Length > 0 Then
                GlobalScope.UniqueAdd(scriptPath, retVal, False)
            End If
        Next

        Return retVal
    End Function

    ''' <summary>
    ''' The grid is rebuilt from scratch on every call. Paths for which GetScript returns Nothing
    ''' get no row, so the grid can have fewer rows than the list has paths.
    ''' </summary>
    Public Sub RefreshScriptGrid()
        ' Clear the grid
        m_ScriptsGrid.Rows.Clear()

        Dim scripts As List(Of String) = GetEventScriptList()
        For Each scriptPath In scripts  ' Add the relative path to each script
            Dim script As SkyScript = ScriptInterop.GetScript(scriptPath, True)

            If Not IsNothing(script) Then
                Dim timestamp As Date = script.GetTimeStamp()
                Dim timestampString As String = "not compiled"
                ' Comparing with Nothing compares with Date's default value, midnight of 1 January
                ' year 1, which is shown as never compiled.
                If timestamp <> Nothing Then
                    timestampString = timestamp.ToString()
                End If
                Dim errorMessage As String = script.GetRuntimeError()
                ' Only a Nothing error becomes "none". An empty string is shown as a blank cell.
                If errorMessage Is Nothing Then
                    errorMessage = "none"
                End If

                ' The symbol and relative-path forms are only for display. Reassigning the loop
                ' variable leaves the collected list unchanged.
                scriptPath = GlobalScope.InsertPathSymbols(scriptPath)
                scriptPath = GlobalScope.MakeRelative(scriptPath)

                m_ScriptsGrid.Rows.Add(New Object() {scriptPath, timestampString, errorMessage})
            End If
        Next
    End Sub

    ''' <summary>
    ''' Automatically compile the scripts attached to events.
    ''' </summary>
    ''' <returns>False in case of an error, True otherwise</returns>
    Public Function AutoCompileScripts(ByVal bReportErrorsToStatusLog As Boolean) As Boolean
        ' With AutoLoad off, nothing is compiled and the result stays True.
        Dim bSuccess As Boolean = True

        If AutoLoad Then
            Dim scripts As List(Of String) = GetEventScriptList()
            For Each scriptPath In scripts
                Dim loadingSuccess As Boolean = ScriptInterop.RegisterScript(scriptPath)
                ' Plain And keeps the loop running, so every script is still registered after a
                ' failure. Any single failure makes the result False. For example, three scripts
                ' with one failing give False, with all three attempted.
                bSuccess = bSuccess And loadingSuccess
                ' When reporting is requested, each failing path gets its own status-bar message.
                If bReportErrorsToStatusLog AndAlso Not loadingSuccess Then
                    GlobalScope.SetStatusBarText("Compiling " & scriptPath & " failed. See the Sky form for details.", True)
                End If
            Next
        End If

        Return bSuccess
    End Function

    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' False is the value used when the configuration has no AutoLoad entry. Assigning it
        ' through the property ticks or clears the checkbox.
        AutoLoad = reader.ReadValue("AutoLoad", False)
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        writer.WriteValue("AutoLoad", AutoLoad)
    End Sub

#Region "Event selection"

    Private Sub m_Organizer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearSelection()
    End Sub

    Private Sub ClearSelection()
        ' The same (-1, -1) pair that AddNewCycle uses to drop all event selection in the engine.
        EVaRT_dll_Declarations.Events_SetEventSelection(-1, -1)
        RefreshMe()
    End Sub

    Private Sub btnEventTimeline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEventTimeline.Click

        Actions.Action_PopupEventTimeLine()

    End Sub

    Public Function GetSelectedObjects() As Object()
        Return m_Editor.SelectedObjects
    End Function
#End Region

#Region "Add event buttons"

    Private Sub btnAddUserEvent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddUserEvent.Click
        CreateEvent(DataTypes.EventType.User, DataTypes.GaitEventType.NONE)
    End Sub

    Private Sub btnAddThresholdEvent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddThresholdEvent.Click
        CreateEvent(DataTypes.EventType.Threshold, DataTypes.GaitEventType.NONE)
    End Sub

    Private Sub btnAddGaitEvents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddGaitEvents.Click

        ' Each CreateEvent refreshes the views and selects its own new event, so after these six
        ' calls the last created event is the one selected.
        Dim leftHS As Integer = CreateEvent(DataTypes.EventType.Gait, DataTypes.GaitEventType.LHS)
        Dim leftTO As Integer = CreateEvent(DataTypes.EventType.Gait, DataTypes.GaitEventType.LTO)
        Dim leftLHSFP As Integer = CreateEvent(DataTypes.EventType.Gait, DataTypes.GaitEventType.LHSFP)
        Dim rightHS As Integer = CreateEvent(DataTypes.EventType.Gait, DataTypes.GaitEventType.RHS)
        Dim rightTO As Integer = CreateEvent(DataTypes.EventType.Gait, DataTypes.GaitEventType.RTO)
        Dim rightLHSFP As Integer = CreateEvent(DataTypes.EventType.Gait, DataTypes.GaitEventType.RHSFP)

        ' create group
        Dim groupID As Integer = EVaRT_dll_Declarations.Events_CreateNewGroup()
        ' All six events share one group. Because of this, selecting any one of them for removal
        ' makes RemoveSelection delete the whole set and the group.
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, leftHS)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, leftTO)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, leftLHSFP)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, rightHS)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, rightTO)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, rightLHSFP)

        ' Set some colors
        EVaRT_dll_Declarations.Events_SetEventProperty(leftHS, "ColorR", 0)
        ' Color is set as separate 0 to 255 R, G and B properties. The left heel strike and toe
        ' off get green shades, and the right ones get red shades.
        EVaRT_dll_Declarations.Events_SetEventProperty(leftHS, "ColorG", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(leftHS, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(leftTO, "ColorR", 0)
        EVaRT_dll_Declarations.Events_SetEventProperty(leftTO, "ColorG", 100)
        EVaRT_dll_Declarations.Events_SetEventProperty(leftTO, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(leftLHSFP, "ColorR", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(leftLHSFP, "ColorG", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(leftLHSFP, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(rightHS, "ColorR", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(rightHS, "ColorG", 0)
        EVaRT_dll_Declarations.Events_SetEventProperty(rightHS, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(rightTO, "ColorR", 100)
        EVaRT_dll_Declarations.Events_SetEventProperty(rightTO, "ColorG", 0)
        EVaRT_dll_Declarations.Events_SetEventProperty(rightTO, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(rightLHSFP, "ColorR", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(rightLHSFP, "ColorG", 0)
        EVaRT_dll_Declarations.Events_SetEventProperty(rightLHSFP, "ColorB", 200)

        ' This final refresh picks up the group membership and colors set after the last
        ' CreateEvent refresh.
        RefreshMe()

    End Sub

    Private Sub btnAddCamTrak_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddCamTrak.Click

        Dim orangeOn As Integer = CreateEvent(DataTypes.EventType.User, DataTypes.GaitEventType.NONE)
        Dim orangeOff As Integer = CreateEvent(DataTypes.EventType.User, DataTypes.GaitEventType.NONE)
        Dim redOn As Integer = CreateEvent(DataTypes.EventType.User, DataTypes.GaitEventType.NONE)
        Dim redOff As Integer = CreateEvent(DataTypes.EventType.User, DataTypes.GaitEventType.NONE)

        ' create group
        Dim groupID As Integer = EVaRT_dll_Declarations.Events_CreateNewGroup()

        ' Set the name and script
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOn, "Name", GetUniqueEventName("ORANGE_ALERT_ON"))
        ' Each name is made unique just before it is set, while all four new events already exist.
        ' A second click therefore produces names such as ORANGE_ALERT_ON1.
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOn, "Script", GlobalScope.g_UserFilesDir & "\SkyFiles\" & "CamTrak_OrangeAlertOn.sky")
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOn, "ColorR", 255)
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOn, "ColorG", 153)
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOn, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOff, "Name", GetUniqueEventName("ORANGE_ALERT_OFF"))
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOff, "Script", GlobalScope.g_UserFilesDir & "\SkyFiles\" & "CamTrak_OrangeAlertOff.sky")
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOff, "ColorR", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOff, "ColorG", 100)
        EVaRT_dll_Declarations.Events_SetEventProperty(orangeOff, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(redOn, "Name", GetUniqueEventName("RED_ALERT_ON"))
        EVaRT_dll_Declarations.Events_SetEventProperty(redOn, "Script", GlobalScope.g_UserFilesDir & "\SkyFiles\" & "CamTrak_RedAlertOn.sky")
        EVaRT_dll_Declarations.Events_SetEventProperty(redOn, "ColorR", 255)
        EVaRT_dll_Declarations.Events_SetEventProperty(redOn, "ColorG", 0)
        EVaRT_dll_Declarations.Events_SetEventProperty(redOn, "ColorB", 0)

        EVaRT_dll_Declarations.Events_SetEventProperty(redOff, "Name", GetUniqueEventName("RED_ALERT_OFF"))
        EVaRT_dll_Declarations.Events_SetEventProperty(redOff, "Script", GlobalScope.g_UserFilesDir & "\SkyFiles\" & "CamTrak_RedAlertOff.sky")
        EVaRT_dll_Declarations.Events_SetEventProperty(redOff, "ColorR", 200)
        EVaRT_dll_Declarations.Events_SetEventProperty(redOff, "ColorG", 0)
        EVaRT_dll_Declarations.Events_SetEventProperty(redOff, "ColorB", 0)

        ' Add all evnts to the group
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, orangeOn)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, orangeOff)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, redOn)
        EVaRT_dll_Declarations.Events_AddEventToGroup(groupID, redOff)
        ' The group is created before the names and scripts are set, but members are added only
        ' after them. The final refresh then shows all of it.
        RefreshMe()

    End Sub

    Private Sub btnAddCycle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddCycle.Click
        AddNewCycle()
    End Sub

#End Region

    ''' <summary>
    ''' Any change of grid selection refills the editor with the newly selected definitions.
    ''' </summary>
    Private Sub m_EventGrid_GridSelectionUpdated(sender As DefGrid) Handles m_EventGrid.GridSelectionUpdated
        RefreshPropertyGrid()
    End Sub

#Region "Utility functions"

    ''' <summary>
    ''' Scans every event name for the candidate. On a match it appends an increasing counter to the
    ''' desired name and restarts the scan from event 0. It stops after a full pass with no match.
    ''' For example, if "X" and "X1" exist, the first pass turns "X" into "X1" and the second turns
    ''' it into "X2", which is returned. Matching ignores case, empty names are skipped, and the
    ''' event count is read once at the start.
    ''' </summary>
    Private Function GetUniqueEventName(ByVal DesiredName As String) As String
        Dim number As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents
        Dim i As Integer
        Dim count As Integer = 0
        Dim n As String = DesiredName
        While (True)
            For i = 0 To number - 1
                Dim vt As Object = Nothing
                Call EVaRT_dll_Declarations.Events_GetEventProperty(i, "Name", vt)
                If (GlobalScope.StrLen(CStr(vt)) > 0) AndAlso (CStr(vt) = n) Then
                    count = count + 1
                    n = DesiredName & count
                    Continue While
                End If
            Next i
            Exit While
        End While
        Return n
    End Function

#End Region

End Class
