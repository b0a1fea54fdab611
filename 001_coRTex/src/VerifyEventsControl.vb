' Walks the user through groups of trial captures one capture at a time: each capture is loaded so
' events can be placed on it, then exported, saved and closed before the next one loads. The
' GetTrialGroup delegate supplies each group's capture list by index, and the control consumes
' that list from the front. When the list is empty it asks for the next index, and a missing or
' empty list ends the study: the split panel collapses and the generated Excel reports can be
' opened. PreTrialExport lets the host name the export script and report files for each capture.
' InitializeStudy must run first.
Option Compare Text

Friend Class VerifyEventsControl

    ''' <summary>
    ''' Fills GroupName and returns the captures of group iGroup; returning Nothing or an empty list
    ''' means there are no more groups. The returned list is emptied in place as captures are
    ''' loaded.
    ''' </summary>
    Public Delegate Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As List(Of String)
    ''' <summary>
    ''' Handlers set the three ByRef names for the capture being finished; leaving ExportScript
    ''' empty stops the export and keeps that capture loaded.
    ''' </summary>
    Public Delegate Sub PreTrialExportEventHandler(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
    Public Delegate Sub DoneWithTrialsEventHandler()

    Public Event PreTrialExport As PreTrialExportEventHandler
    Public Event DoneWithTrials As DoneWithTrialsEventHandler

    Private m_Split As SplitContainer
    ''' <summary>
    ''' Captures of the current group that have not been loaded yet; element 0 is always the next
    ''' one.
    ''' </summary>
    Private m_Trials As List(Of String)
    ''' <summary>
    ''' Group name filled in by the GetTrialGroup delegate and shown as the prefix of lblTrial.
    ''' </summary>
    Private m_TrialsGroup As String
    Private m_TrialSource As GetTrialGroup = Nothing
    Private m_ProgessDialog As New ProgressPopup
    ''' <summary>
    ''' Starts at -1 for each group and goes up by one per capture that loads successfully, so a
    ''' capture that fails to load is not counted.
    ''' </summary>
    Private m_CurrentTrial As Integer = -1
    Private m_CurrentTrialGroup As Integer = -1
    ''' <summary>
    ''' Distinct Excel report paths produced over the whole study; cleared by InitializeStudy and
    ''' opened at the end if cbOpenExcel is checked.
    ''' </summary>
    Private m_GeneratedReports As New List(Of String)

    Public Sub SetSplit(ByVal S As SplitContainer)
        m_Split = S
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Trials = Nothing
    End Sub

    ''' <summary>
    ''' Shows only the first panel of the split container, so SetSplit must have been called before
    ''' this runs.
    ''' </summary>
    Private Sub Close()
        m_Split.Panel2Collapsed = True
        m_Split.Panel1Collapsed = False
    End Sub

    Public Function GetCurrentTrialGroup() As Integer
        Return m_CurrentTrialGroup
    End Function

    Public Function GetCurrentTrialIndex() As Integer
        Return (m_CurrentTrial)
    End Function

    Public Function GetTrialCountForCondition() As Integer
        ' The grid keeps a row for every capture of the group, including ones already processed,
        ' so this is the group size and not the number remaining.
        Return m_TrialsGrid.Rows.Count
    End Function

    Public Function GetCurrentTrialNotes() As String
        Return txtCondition.Text
    End Function


    ''' <summary>
    ''' Loads event definitions only when a file name is given, fills the events grid, then starts
    ''' at group 0. With no groups at all, the control closes immediately.
    ''' </summary>
    Public Sub InitializeStudy(ByVal TrialSource As GetTrialGroup, ByVal EventsCalFileName As String)
        m_TrialSource = TrialSource
        m_GeneratedReports.Clear()

        If (GlobalScope.StrLen(EventsCalFileName) > 0) Then
            MainForm.mnuLoadEventDefinitions(EventsCalFileName)
        End If
        PopulateEventsGrid()

        StartProcessingTrialGroup(0)

    End Sub

    Private Sub StartProcessingTrialGroup(ByVal TrialGroup As Integer)

        ' m_CurrentTrial is reset to -1 because it counts loaded captures within the current group
        ' only.
        m_CurrentTrialGroup = TrialGroup
        m_CurrentTrial = -1

        m_Trials = m_TrialSource(m_CurrentTrialGroup, m_TrialsGroup)

        ' This is the only place the study ends, and it is reached once the delegate runs out of
        ' groups.
        If m_Trials Is Nothing OrElse m_Trials.Count = 0 Then
            'No more Trial Groups (Conditions), then just close this control
            Close()
            m_CurrentTrialGroup = -1
            m_CurrentTrial = -1
            m_Trials = Nothing
            If (cbOpenExcel.Checked) Then
                ' Each path is passed to Process.Start. The list holds each workbook once, even
                ' when several trials were written to it.
                For Each File As String In m_GeneratedReports
                    Process.Start(File)
                Next
            End If
            Return
        End If

        'Initialize trial grid
        m_TrialsGrid.Rows.Clear()
        ' The grid is filled before NextTrial removes anything from m_Trials, so it lists the
        ' whole group.
        For Each T As String In m_Trials
            m_TrialsGrid.Rows.Add(T)
        Next

        'Reset Graph Settings
        cbNormalizedGraphs.Checked = (UserGraphs_GetDrawCycles() <> 0)

        'Close Any Open Trials
        If (Orion_Post_CaptureIsLoaded() <> 0) Then
            MainForm.mnuCloseCapture_Action()
        End If

        'Start Processing First Trial
        NextTrial()
        ProgressPopup.StopAnimation()

    End Sub

    ''' <summary>
    ''' Returns -1 when there is no main marker set and 0 otherwise. Outside Cortex, it copies the
    ''' subject name, height and weight from application data into the marker set's person fields.
    ''' </summary>
    Private Function writeMassModelData() As Integer
        Dim CurrentApp As ApplicationControl.Applications = ApplicationControl.GetCurrentApplication()
        Dim MainMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (MainMarkerSet = -1) Then
            Return -1
        End If

        If (CurrentApp <> ApplicationControl.Applications.Cortex) Then
            Dim Data As Object = Nothing
            Dim SubjectName As New Text.StringBuilder(1024)
            Dim CurrentName As New Text.StringBuilder(1024)
            Dim SubjectHeight As Double = 0
            Dim CurrentHeight As Double = 0
            Dim SubjectWeight As Double = 0
            Dim CurrentWeight As Double = 0
            Dim LeftFootLength As Double = 0
            Dim RightFootLength As Double = 0

            ' Each lookup reuses Data, so a field is set only when its own lookup did not return
            ' -1.
            If (ApplicationControl.GetApplicationData("SubjectName", Data) <> -1) Then
                SubjectName.Append(Data.ToString())
            End If
            If (ApplicationControl.GetApplicationData("SubjectHeight", Data) <> -1) Then
                SubjectHeight = CDbl(Data)
            End If
            If (ApplicationControl.GetApplicationData("SubjectWeight", Data) <> -1) Then
                SubjectWeight = CDbl(Data)
            End If
            If (CurrentApp = ApplicationControl.Applications.GaitTrak) Then
                If (ApplicationControl.GetApplicationData("SubjectLeftFootLength", Data) <> -1) Then
                    LeftFootLength = CDbl(Data)
                End If
                If (ApplicationControl.GetApplicationData("SubjectRightFootLength", Data) <> -1) Then
                    RightFootLength = CDbl(Data)
                End If
            End If

            ' An empty name or a zero height or weight means the value was not provided, and the
            ' marker set is left as it is. A value is written only when it differs from the
            ' current one.
            If (SubjectName.Length <> 0) Then
                MarkerSet_GetPersonName(CurrentName)
                If (Not SubjectName.Equals(CurrentName)) Then
                    MarkerSet_SetPersonName(SubjectName.ToString())
                End If
            End If

            If (SubjectHeight <> 0) Then
                CurrentHeight = MarkerSet_GetPersonHeight()
                If (SubjectHeight <> CurrentHeight) Then
                    MarkerSet_SetPersonHeight(SubjectHeight)
                End If
            End If

            If (SubjectWeight <> 0) Then
                CurrentWeight = MarkerSet_GetPersonWeight()
                If (SubjectWeight <> CurrentWeight) Then
                    MarkerSet_SetPersonWeight(SubjectWeight)
                End If
            End If
        End If

        Return 0
    End Function

    Private Sub updateSolutionTrialMarkerSetData(ByVal iContext As Integer)
        Dim CurrentApp As ApplicationControl.Applications = ApplicationControl.GetCurrentApplication()
        If (CurrentApp = ApplicationControl.Applications.Cortex) Then
            Return
        End If

        ' With a main marker set, the data is written once. Without one, each set is made main in
        ' turn, written, and then has its main designation removed again.
        Dim MainMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If (MainMarkerSet <> -1) Then
            writeMassModelData()
        Else
            Dim nMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
            ' A count of -1 means no marker sets are available. A count of 0 skips the loop
            ' without any message.
            If (nMarkerSets = -1) Then
                GlobalScope.SetStatusBarText("No marker set available. Unable to set Mass Model subject info", True)
            Else
                For iSet As Integer = 0 To nMarkerSets - 1
                    If (Orion_SetMainMarkerSet(CONTEXT_THIS, iSet) = 0) Then
                        writeMassModelData()
                        Orion_RemoveMainMarkerSet(iSet)
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub StartProcessingTrial()
        Dim CaptureName As String
        Dim LoadResults As Integer

        Try
            ProgressPopup.StartAnimation("Initializing Trial...", 10, 1.0)

            ' Callers only get here when m_Trials is not empty. The capture is removed before
            ' loading, so a capture that fails to load is skipped rather than retried.
            CaptureName = m_Trials(0)
            m_Trials.RemoveAt(0)


            LoadResults = MainForm.LoadCapture(CaptureName, True, False, True)
            If (LoadResults <> 0) Then
                ' After the message, the next capture is tried at once.
                MsgBox("Error loading trial: " & CaptureName)
                NextTrial()
            Else
                'Computer events so they are defined according to the proper time scale
                PostProcessTools.PPT_CalculateKinetics(1)

                ' Shows the group name and the file name of the capture, for example "Walk :
                ' trial01.c3d".
                lblTrial.Text = m_TrialsGroup & " : " & IO.Path.GetFileName(CaptureName)

                updateSolutionTrialMarkerSetData(False)

                'Go to the first frame
                m_TrialsGrid.ClearSelection()
                For i = 0 To m_TrialsGrid.Rows.Count - 1
                    ' Option Compare Text makes this match case-insensitive. The selected row is
                    ' drawn in bold by the CellFormatting handler.
                    If (m_TrialsGrid.Rows(i).Cells(0).Value.ToString() = CaptureName) Then
                        m_TrialsGrid.Rows(i).Selected = True
                    End If
                Next
                m_CurrentTrial += 1
            End If
            ProgressPopup.StopAnimation()
        Catch ex As Exception
            ProgressPopup.StopAnimation()
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after the capture has been exported, saved and closed. On False the
    ''' capture stays loaded, so the user can correct its events and press Next again.
    ''' </summary>
    Private Function FinishProcessingTrial() As Boolean
        Try
            Dim CaptureName As New Text.StringBuilder(MAX_PATH)
            Orion_GetCaptureFilename(CAP_POST, CaptureName)

            Dim ExportScriptName As String = Nothing
            Dim ExportMetaDataFile As String = Nothing
            Dim ExportExcelFile As String = Nothing

            ' If no handler is attached, ExportScriptName stays Nothing and the method returns
            ' False here.
            RaiseEvent PreTrialExport(CaptureName.ToString, ExportScriptName, ExportMetaDataFile, ExportExcelFile)
            If (StrLen(ExportScriptName) = 0) Then
                Return (False)
            End If

            ProgressPopup.StartAnimation("Exporting Trial Data...", 10, 1.0)
            Dim ExportScript As SkyScript = frmSky.CompileScript(ExportScriptName)
            If (ExportScript Is Nothing) Then
                ProgressPopup.StopAnimation()
                MsgBox("Internal Error: Compiling Export Script failed")
                Return (False)
            End If

            'Make sure all events are properly defined. 
            Dim ErrorMsg As Object = ExportScript.Run("CheckEvents", Nothing)
            If (ErrorMsg Is Nothing) Then
                ProgressPopup.StopAnimation()
                MsgBox("Internal Error: Events for this capture could not be checked.")
                Return (False)
            End If

            If (ErrorMsg.ToString.Length > 0) Then
                ProgressPopup.StopAnimation()
                MsgBox("Events for this capture are not properly defined: " & ErrorMsg.ToString)
                Return (False)
            End If

            ' An empty name runs the script's default entry, which performs the export.
            ExportScript.Run("", Nothing)
            ExportScript = Nothing
            ' The compiled script reference is dropped and a collection is forced before the
            ' report and save steps.
            GC.Collect()

            ' The Excel import runs only when both the metadata file and the Excel file were
            ' supplied.
            If (StrLen(ExportMetaDataFile) <> 0 AndAlso StrLen(ExportExcelFile) <> 0) Then
                Dim ErrorCode As Integer = 0
                Dim ErrorMsgStr As String = Nothing
                ExcelDataFile.ImportDataToExcelFile(ExportMetaDataFile, ExportExcelFile, ErrorCode, ErrorMsgStr)
                If (ErrorCode <> 0) Then
                    MsgBox("The following errors were encountered while generating the report: " & vbCrLf & vbCrLf & ErrorMsgStr)
                    Return (False)
                End If
            End If

            ' The notes are cleared only after export and save, so anything that reads
            ' GetCurrentTrialNotes during those steps still sees the current text.
            MainForm.mnuSaveCapture_Action()

            'Reset the Condition Notes
            txtCondition.Clear()

            MainForm.mnuCloseCapture_Action()
            ProgressPopup.StopAnimation()

            ' Trials that share a workbook add it to the list once.
            If (StrLen(ExportExcelFile) <> 0 AndAlso (m_GeneratedReports.Contains(ExportExcelFile) = False)) Then
                m_GeneratedReports.Add(ExportExcelFile)
            End If

        Catch ex As Exception
            ProgressPopup.StopAnimation()
            Throw ex
        End Try

        Return (True)
    End Function


    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextTrial()
    End Sub

    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click
        EventsSummary.LoadOrPop(Nothing)
    End Sub


    ''' <summary>
    ''' Called by the Next button and from group and trial start. It finishes the loaded capture,
    ''' then loads the next capture or starts the next group. Any exception is reported and the
    ''' control closes.
    ''' </summary>
    Private Sub NextTrial()
        Try

            'Save the results of the current trial.
            If (Orion_Post_CaptureIsLoaded() <> 0) Then
                ' A failed export or check leaves everything in place, with no capture removed and
                ' no group advanced.
                If (FinishProcessingTrial() = False) Then
                    Return
                End If
            End If

            If m_Trials.Count = 0 Then
                StartProcessingTrialGroup(m_CurrentTrialGroup + 1)
            Else
                StartProcessingTrial()
            End If

        Catch ex As Exception
            MsgBox("Unexpected Error: " & ex.Message)
            Close()
        End Try
    End Sub

    Private Sub PopulateEventsGrid()
        ' Rows are added in event order, so a row index equals the event index used by
        ' AddEventInstance and the selection handler.
        m_EventsGrid.Rows.Clear()

        Dim nEvents As Integer = Events_GetNumberOfEvents()
        For i = 0 To nEvents - 1

            Dim EventName As Object = Nothing
            Events_GetEventProperty(i, "Name", EventName)

            Dim ColorREntry As Object = Nothing
            Dim ColorGEntry As Object = Nothing
            Dim ColorBEntry As Object = Nothing
            Events_GetEventProperty(i, "ColorR", ColorREntry)
            Events_GetEventProperty(i, "ColorG", ColorGEntry)
            Events_GetEventProperty(i, "ColorB", ColorBEntry)

            Dim iRow As Integer = m_EventsGrid.Rows.Add(CType(EventName, String))
            ' Each row's text takes the event's own RGB colour, at full opacity.
            m_EventsGrid.Rows(iRow).DefaultCellStyle.ForeColor = Color.FromArgb(255, CInt(ColorREntry), CInt(ColorGEntry), CInt(ColorBEntry))
        Next
        m_EventsGrid.ClearSelection()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddEventInstance()
    End Sub

    ''' <summary>
    ''' Adds an instance of the selected event at the current frame and redraws; without a selected
    ''' row, nothing happens.
    ''' </summary>
    Public Sub AddEventInstance()

        Dim SelectedEvent As Integer = -1
        If (m_EventsGrid.SelectedRows.Count > 0) Then
            SelectedEvent = m_EventsGrid.SelectedRows(0).Index
        End If
        If (SelectedEvent = -1) Then
            Return
        End If

        Events_AddEventInstance(SelectedEvent, LoadedTracks_GetFrameNumber())
        MainDisplay_RequestRedraw(-1)

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveSelectedEventInstance()
    End Sub

    Public Sub RemoveSelectedEventInstance()
        Dim iEvent As Integer
        Dim iInstance As Integer
        ' The event module reports the selection, and -1 in either index means nothing is
        ' selected.
        Events_GetEventSelection(iEvent, iInstance)
        If (iEvent = -1 OrElse iInstance = -1) Then
            Return
        End If
        Events_RemoveEventInstance(iEvent, iInstance)
        MainDisplay_RequestRedraw(-1)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Events_ClearAllEventInstances()
        MainDisplay_RequestRedraw(-1)
    End Sub

    Private Sub m_EventsGrid_VisibleChanged(sender As Object, e As EventArgs) Handles m_EventsGrid.VisibleChanged
        If (Me.Visible) Then
            m_EventsGrid.Focus()
        End If
    End Sub

    Private Sub m_EventsGrid_SelectionChanged(sender As Object, e As EventArgs) Handles m_EventsGrid.SelectionChanged
        'Notify Events Display of changed Selection
        Dim SelectedEvent As Integer = -1
        If (m_EventsGrid.SelectedRows.Count > 0) Then
            SelectedEvent = m_EventsGrid.SelectedRows(0).Index
        End If

        ' An instance index of -1 selects the event itself without any particular instance.
        Events_SetEventSelection(SelectedEvent, -1)
    End Sub

    Private Sub cbNormalizedGraphs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbNormalizedGraphs.CheckedChanged
        ' The checkbox state is written to the graph setting, and the display is redrawn.
        UserGraphs_SetDrawCycles(cbNormalizedGraphs.Checked)
        MainDisplay_RequestRedraw(-1)
    End Sub

    Private Sub m_TrialsGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles m_TrialsGrid.CellFormatting
        ' Selected rows, which mark the capture currently loaded, are drawn in bold.
        If (m_TrialsGrid.Rows(e.RowIndex).Selected) Then
            e.CellStyle.Font = New Font(e.CellStyle.Font, FontStyle.Bold)
        End If
    End Sub

End Class
