' Builds, saves, loads and runs an ordered list of workflow steps, each hosted as a WorkflowItem
' control in the m_Workflow panel, with one shared form reached through GetWorkflowInstance. Tasks
' are picked by category from HotKeyTaskList, added to the panel, reordered or removed through
' each item's own MoveUp, MoveDown and Delete events, and written to or read back from an XML file
' whose Task elements carry a task name and up to two typed input values. Go starts
' BackgroundWorker1, which walks the panel's children in index order and runs each item's DoTask
' on the UI thread through Invoke, either once or once per file in CaptureList. Pause and Stop
' reach that worker through volatile flags and two ManualResetEvents that it checks before each
' task, and RunWorkerCompleted reports the outcome and clears the flags. Under Option Compare Text
' the = and Select Case string comparisons in this file ignore case.
Option Compare Text

Imports System.Threading
Imports System.Xml

Public Class WorkflowControl

    ''' <summary>
    ''' Item whose task the worker is running; it is set just before each Invoke and cleared when
    ''' DoWork returns.
    ''' </summary>
    Private m_wfItem As WorkflowItem
    ''' <summary>
    ''' Set from CurDir only when Save is clicked, and used to test whether the typed name already
    ''' exists there.
    ''' </summary>
    Private m_strCurrentFolder As String
    Private m_strDefaultWorkflow As String = "MyWorkflow.xml"
    Private m_strCurrentWorkflow As String
    ''' <summary>
    ''' BgWrkrDoWork sets this to 0 at the start of each pass before reading it, so the initial 1 is
    ''' never read by a run.
    ''' </summary>
    Private m_CurrentTaskIndex As Integer = 1
    ''' <summary>
    ''' Set by PauseExecution, and cleared by resume, stop, run completion, and by the worker once
    ''' it has applied the index.
    ''' </summary>
    Private m_Resume As Boolean = False
    ''' <summary>
    ''' Read by StartExecution to tell a resume from a fresh start, and by RunWorkerCompleted to
    ''' choose its message.
    ''' </summary>
    Private m_isPauseRequested As Boolean = False
    Private m_isStopRequested As Boolean = False
    ''' <summary>
    ''' stringInput through boolInput are scratch values that AssignUserInputToControlFromLoad fills
    ''' while LoadWorkflow reads one Task element.
    ''' </summary>
    Private stringInput As String
    Private intInput As Integer
    Private int2Input As Integer
    Private boolInput As Boolean
    ''' <summary>
    ''' Signalled means running: it starts set, PauseExecution resets it, ResumeExecution and
    ''' StopExecution set it, and the worker waits on it before each task.
    ''' </summary>
    Private m_pauseWorkflowThread As New ManualResetEvent(True)
    ''' <summary>
    ''' Signalled means stop: StopExecution sets it, only StartExecution resets it at a fresh start,
    ''' and the worker polls it with a zero timeout.
    ''' </summary>
    Private m_stopWorkflowThread As New ManualResetEvent(False)
    ''' <summary>
    ''' Lazy in its default thread-safe mode builds the form once, on first use of
    ''' GetWorkflowInstance; the private constructor keeps other code from making more.
    ''' </summary>
    Private Shared ReadOnly m_instance As New Lazy(Of WorkflowControl)(Function() New WorkflowControl())

    Public Shared ReadOnly Property GetWorkflowInstance() As WorkflowControl
        Get
            Return m_instance.Value
        End Get
    End Property
    ''' <summary>
    ''' Cancellation must be enabled here because CancelAsync, called by StopExecution, throws when
    ''' WorkerSupportsCancellation is False.
    ''' </summary>
    Private Sub New()
        Me.InitializeComponent()
        Me.txtbxWorkflow.Text = m_strDefaultWorkflow
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        Me.BackgroundWorker1.WorkerReportsProgress = True
    End Sub
    ''' <summary>
    ''' Lists each distinct non-empty category in the order it is first met. Contains is
    ''' case-sensitive, so "Edit" and "edit" both appear, while PopulateTaskPicker's = ignores case
    ''' and shows the tasks of both under either entry. With no categories, setting SelectedIndex to
    ''' 0 throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub PopulateCategoryPicker()
        'the m_cboTask does not load automatically. configure it this way

        Dim TaskList As List(Of HotKeyTask)
        Dim Category As String

        m_cboCategory.Items.Clear()

        TaskList = HotKeyTaskList.GetWorkflowTaskList()

        'get rid of unused entries (categories that contain no entries) :
        Dim UniqueEntries As New List(Of String)
        For Each HotKeyTask In TaskList
            Category = vbNullString
            If (HotKeyTask.Category IsNot Nothing) Then
                Category = HotKeyTask.Category.Text
            End If
            If (StrLen(Category) > 0) Then
                If (UniqueEntries.Contains(Category) = False) Then
                    UniqueEntries.Add(Category)
                End If
            End If
        Next

        For Each Entry In UniqueEntries
            m_cboCategory.Items.Add(Entry)
        Next

        ' Going from -1 after the Clear to 0 raises SelectedIndexChanged, which already fills the
        ' task box; the call below repeats the fill, and since each fill clears first, the box
        ' holds one copy.
        m_cboCategory.SelectedIndex = 0

        Me.PopulateTaskPicker()
    End Sub
    ''' <summary>
    ''' Adds the HotKeyTask objects themselves, so m_btnAdd_Click can cast the selection back. A
    ''' category must be selected, or SelectedItem.ToString throws.
    ''' </summary>
    Private Sub PopulateTaskPicker()
        Dim TaskList As List(Of HotKeyTask)
        Dim Category As String
        Dim selectedCategory As String

        m_cboTask.Items.Clear()

        selectedCategory = m_cboCategory.SelectedItem.ToString

        TaskList = HotKeyTaskList.GetWorkflowTaskList()

        For Each HotKeyTask In TaskList
            Category = vbNullString
            If (HotKeyTask.Category IsNot Nothing) Then
                Category = HotKeyTask.Category.Text
            End If
            If (StrLen(Category) > 0) Then
                If (selectedCategory = Category) Then
                    m_cboTask.Items.Add(HotKeyTask)
                End If
            End If
        Next

    End Sub
    Private Sub m_cboCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles m_cboCategory.SelectedIndexChanged
        Me.PopulateTaskPicker()
    End Sub
    ''' <summary>
    ''' The new item gets empty text, zeros and False as inputs, the same starting values
    ''' LoadWorkflow resets to before reading attributes; nothing happens when no task is picked.
    ''' </summary>
    Private Sub m_btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles m_btnAdd.Click
        If (Me.m_cboTask.SelectedItem IsNot Nothing) Then
            Dim newTask As HotKeyTask = TryCast(Me.m_cboTask.SelectedItem, HotKeyTask)
            If (newTask IsNot Nothing) Then
                Dim newItem As New WorkflowItem(newTask, False, "", 0, 0, False, Nothing)
                Me.Add(newItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Items added by hand and items loaded from a file both pass through here, so their MoveUp,
    ''' MoveDown and Delete events reach this form.
    ''' </summary>
    Private Sub Add(newItem As WorkflowItem)
        AddHandler newItem.MoveUp, AddressOf MoveItemUp
        AddHandler newItem.MoveDown, AddressOf MoveItemDown
        AddHandler newItem.Delete, AddressOf DeleteItem
        Me.m_Workflow.Controls.Add(newItem)
        ' Docked to the bottom, each newly added child appears below the earlier ones, so the
        ' top-to-bottom order on screen is the Controls index order that SaveWorkflow and
        ' BgWrkrDoWork follow.
        newItem.Dock = DockStyle.Bottom
    End Sub
    Private Function GetNumberOfWorkflowItems() As Integer
        Return Me.m_Workflow.Controls.Count
    End Function
    ''' <summary>
    ''' DirectCast throws InvalidCastException if that child is not a WorkflowItem; the indexer
    ''' throws for an index outside 0 to Count - 1.
    ''' </summary>
    Private Function GetWorkflowItem(ByVal iItem As Integer) As WorkflowItem
        Return DirectCast(Me.m_Workflow.Controls(iItem), WorkflowItem)
    End Function

    ''' <summary>
    ''' Swaps the item with the child before it. For [A, B, C] with C at 2, moving B to 2 gives [A,
    ''' C, B], which already puts C at 1, so the second call leaves it there. The first item stays
    ''' put.
    ''' </summary>
    Private Sub MoveItemUp(Item As WorkflowItem)
        Dim uIndex As Integer = Me.m_Workflow.Controls.GetChildIndex(Item)
        If (uIndex > 0) Then
            Me.m_Workflow.Controls.SetChildIndex(Me.m_Workflow.Controls(uIndex - 1), uIndex)
            Me.m_Workflow.Controls.SetChildIndex(Item, uIndex - 1)
        End If
    End Sub
    ''' <summary>
    ''' For [A, B, C] with A at 0, moving B to 0 gives [B, A, C], which already puts A at 1. The
    ''' last item stays put.
    ''' </summary>
    Private Sub MoveItemDown(Item As WorkflowItem)
        Dim uIndex As Integer = Me.m_Workflow.Controls.GetChildIndex(Item)
        If (uIndex < Me.m_Workflow.Controls.Count - 1) Then
            Me.m_Workflow.Controls.SetChildIndex(Me.m_Workflow.Controls(uIndex + 1), uIndex)
            Me.m_Workflow.Controls.SetChildIndex(Item, uIndex + 1)
        End If
    End Sub
    Private Sub DeleteItem(ByVal Item As WorkflowItem)
        Me.m_Workflow.Controls.Remove(Item)
    End Sub
    ''' <summary>
    ''' Only the panel is cleared; the name box keeps its text, so the next Save uses the old name.
    ''' </summary>
    Private Sub NewButton_Click(sender As System.Object, e As System.EventArgs) Handles NewButton.Click
        Me.m_Workflow.Controls.Clear()
    End Sub



    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The name is tested in CurDir, while SaveWorkflow receives the bare name, which XmlWriter
        ' resolves against the same current directory.
        m_strCurrentFolder = CurDir()
        If String.IsNullOrEmpty(txtbxWorkflow.Text) Then
            txtbxWorkflow.Text = m_strDefaultWorkflow
        End If
        If Not txtbxWorkflow.Text.EndsWith(".xml") Then
            txtbxWorkflow.Text = txtbxWorkflow.Text & ".xml"
        End If

        ' If the name already exists in the current folder, the Save As dialog saves in its place,
        ' and a cancelled dialog saves nothing.
        If (IO.File.Exists(m_strCurrentFolder & "\" & txtbxWorkflow.Text)) Then
            SaveWorkflowAs()
        Else
            ' After a Save As the box holds a full path, so the combined name tested above matches
            ' no file and File.Exists returns False, and the save goes straight to that full path.
            SaveWorkflow(txtbxWorkflow.Text)
        End If


    End Sub
    Private Sub SaveAsButton_Click(sender As Object, e As EventArgs) Handles SaveAsButton.Click
        SaveWorkflowAs()
    End Sub
    ''' <summary>
    ''' Offers the current name in the current directory. A cancelled dialog or an empty name saves
    ''' nothing and leaves the box as it was; after a save, the box holds the chosen full path.
    ''' </summary>
    Private Sub SaveWorkflowAs()

        SaveWorkflowFileDialog.FileName = txtbxWorkflow.Text
        SaveWorkflowFileDialog.InitialDirectory = CurDir()
        Dim DialogResult As DialogResult = SaveWorkflowFileDialog.ShowDialog
        If (DialogResult <> Windows.Forms.DialogResult.Cancel) Then
            If (SaveWorkflowFileDialog.FileName <> "") Then

                SaveWorkflow(SaveWorkflowFileDialog.FileName)
                txtbxWorkflow.Text = SaveWorkflowFileDialog.FileName


            End If
        End If


    End Sub

    ''' <summary>
    ''' Writes a Workflow root holding a CortexVersion element with the application version, then
    ''' one entry per item in panel index order, each written by the item's own Write. An empty name
    ''' falls back to the default and a missing .xml is appended, so any caller gets an .xml file.
    ''' XmlWriter.Create replaces an existing file at that path.
    ''' </summary>
    Private Sub SaveWorkflow(ByVal strFilename As String)
        If (String.IsNullOrEmpty(strFilename) = True) Then
            strFilename = m_strDefaultWorkflow
        End If

        If Not strFilename.EndsWith(".xml") Then
            strFilename = strFilename & ".xml"
        End If
        Using writer As XmlWriter = XmlWriter.Create(strFilename)
            Dim version = My.Application.Info.Version.ToString()
            writer.WriteStartElement("Workflow")

            writer.WriteElementString("CortexVersion", version)

            For Each item As WorkflowItem In Me.m_Workflow.Controls
                item.Write(writer)
            Next
            writer.WriteEndElement()
        End Using

    End Sub
    ''' <summary>
    ''' Exceptions from the dialog or from LoadWorkflow are shown in a message box. LoadWorkflow
    ''' clears the panel first, so a file that fails part way leaves the items read before the
    ''' failure, and the name box keeps its old text.
    ''' </summary>
    Private Sub OpenButton_Click(sender As System.Object, e As System.EventArgs) Handles OpenButton.Click
        Dim dlgLoadWorkflow As OpenFileDialog = New OpenFileDialog
        Try
            '
            ' setup the dialog and then show it
            '
            dlgLoadWorkflow.DefaultExt = ".xml"
            dlgLoadWorkflow.Filter = "Xml Files (*.xml)|*.xml|All Files (*.*)|*.*"
            dlgLoadWorkflow.Title = My.Resources.Resources.strLoadWorkflowFile
            dlgLoadWorkflow.RestoreDirectory = True

            Dim DialogResult As Windows.Forms.DialogResult = dlgLoadWorkflow.ShowDialog()
            '
            ' process the result
            '
            If (DialogResult = DialogResult.OK) Then
                LoadWorkflow(dlgLoadWorkflow.FileName)

                ' Only the file name, without its folder, goes into the box, so a later Save tests
                ' and writes that name in the current directory.
                txtbxWorkflow.SetText(dlgLoadWorkflow.SafeFileName)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Resources.strLoadWorkflowFile)
        Finally
            dlgLoadWorkflow.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads node by node and uppercases each name, so Workflow and Task match in any case. Task
    ''' elements count only after a Workflow node, and the flag is never cleared, so the closing
    ''' Workflow tag leaves it True. A TaskName matching no workflow task, compared without case and
    ''' taking the first match, is dropped without a message.
    ''' </summary>
    Private Sub LoadWorkflow(ByVal strFilename As String)
        Dim blnInWorkflow As Boolean = False
        Me.m_Workflow.Controls.Clear()

        Using loader As XmlReader = XmlReader.Create(strFilename)

            Dim taskName As String
            Dim availableTasks As List(Of HotKeyTask) = HotKeyTaskList.GetWorkflowTaskList()
            Dim newItem As WorkflowItem = Nothing
            Dim taskFromList As HotKeyTask = Nothing

            Do While loader.Read()
                Select Case loader.Name.ToUpper()
                    Case "WORKFLOW"
                        blnInWorkflow = True
                        Exit Select
                    Case "TASK"
                        If (blnInWorkflow) Then
                            taskName = loader.GetAttribute("TaskName")
                            taskFromList = availableTasks.Find(Function(value As HotKeyTask) value.Name = taskName)
                            If (taskFromList IsNot Nothing) Then

                                Dim inputValue As String = loader.GetAttribute("InputValue")
                                Dim inputType As String = loader.GetAttribute("InputType")
                                Dim inputValue2 As String = loader.GetAttribute("InputValue2")
                                Dim inputType2 As String = loader.GetAttribute("InputType2")

                                ' Each task starts from the values a task added by hand gets, so an
                                ' attribute it lacks takes no value from an earlier task.
                                stringInput = ""
                                intInput = 0
                                int2Input = 0
                                boolInput = False
                                ' Each value goes where its type sends it: InputValue="5" with
                                ' InputType="Integer" and InputValue2="abc" with
                                ' InputType2="String" give intInput 5 and stringInput "abc". When
                                ' both pairs have the same type, the second value is kept.
                                If (String.IsNullOrEmpty(inputValue) = False) Then
                                    AssignUserInputToControlFromLoad(inputValue, inputType)
                                End If
                                If (String.IsNullOrEmpty(inputValue2) = False) Then
                                    AssignUserInputToControlFromLoad(inputValue2, inputType2)
                                End If
                                newItem = New WorkflowItem(taskFromList, True, stringInput, intInput, int2Input, boolInput, Nothing)

                                Me.Add(newItem)
                            End If
                            taskFromList = Nothing
                        End If
                        Exit Select

                End Select
            Loop
        End Using

    End Sub
    ''' <summary>
    ''' Type names match without case, and any other type, including a missing one, is ignored. CInt
    ''' rounds halves to even, so "2.5" gives 2 and "3.5" gives 4; text it cannot convert makes CInt
    ''' or CBool throw, which ends the load in OpenButton_Click's handler.
    ''' </summary>
    Private Sub AssignUserInputToControlFromLoad(ByVal strInput As String, ByVal strType As String)
        Select Case strType
            Case "String"
                stringInput = strInput
            Case "Integer"
                intInput = CInt(strInput)
            Case "Integer2"
                int2Input = CInt(strInput)
            Case "Boolean"
                boolInput = CBool(strInput)
        End Select

    End Sub

    ''' <summary>
    ''' Swaps Go for Pause before starting or resuming; RunWorkerCompleted and Stop swap them back.
    ''' </summary>
    Private Sub GoButton_Click(sender As System.Object, e As System.EventArgs) Handles GoButton.Click
        GoButton.Enabled = False
        GoButton.Visible = False
        PauseButton.Enabled = True
        PauseButton.Visible = True
        Call StartExecution()
    End Sub

    ''' <summary>
    ''' Setting the event releases a worker blocked in BgWrkrDoWork's wait, which then runs the next
    ''' task.
    ''' </summary>
    Public Sub ResumeExecution()
        Volatile.Write(Me.m_isPauseRequested, False)
        Volatile.Write(Me.m_Resume, False)
        Me.m_pauseWorkflowThread.[Set]()
    End Sub


    ''' <summary>
    ''' A paused run that is still busy is only released and continues with the task it waited
    ''' before. Otherwise the flags are cleared, the stop event is reset so the worker's
    ''' zero-timeout check passes, and the worker starts if it is idle. If it is still busy, for
    ''' example just after a Stop, no second run starts.
    ''' </summary>
    Public Sub StartExecution()
        If Me.m_isPauseRequested And Me.BackgroundWorker1.IsBusy Then
            ' If paused and the run is still busy
            Call ResumeExecution()
        Else
            ' A pause left from no run, or from a run that ended, must not block the new run.
            Call ResumeExecution()
            Volatile.Write(Me.m_isStopRequested, False)
            Me.m_stopWorkflowThread.Reset()
            If Not (Me.BackgroundWorker1.IsBusy) Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub PauseButton_Click(sender As System.Object, e As System.EventArgs) Handles PauseButton.Click
        PauseButton.Enabled = False
        PauseButton.Visible = False
        GoButton.Visible = True
        GoButton.Enabled = True
        Call PauseExecution()
    End Sub

    ''' <summary>
    ''' The task already inside Invoke finishes first; the worker then blocks before the next task.
    ''' The worker is not cancelled, so a pause during the last task of a single pass meets no
    ''' further wait, and that run completes normally.
    ''' </summary>
    Public Sub PauseExecution()
        Volatile.Write(Me.m_isPauseRequested, True)
        Volatile.Write(Me.m_Resume, True)
        Volatile.Write(Me.m_isStopRequested, False)
        Me.m_pauseWorkflowThread.Reset()
    End Sub

    ''' <summary>
    ''' The buttons are reset either way, but only a busy worker is told to stop.
    ''' </summary>
    Private Sub StopButton_Click(sender As System.Object, e As System.EventArgs) Handles StopButton.Click
        GoButton.Enabled = True
        GoButton.Visible = True
        PauseButton.Enabled = False
        PauseButton.Visible = False
        If Me.BackgroundWorker1.IsBusy Then
            Call StopExecution()
        End If
    End Sub

    ''' <summary>
    ''' Releasing the pause event lets a paused worker wake, see the stop event at once and exit. A
    ''' running worker sees CancellationPending at its next check. On the stop-event path, the
    ''' worker calls this method again, which repeats the same writes.
    ''' </summary>
    Public Sub StopExecution()
        Volatile.Write(Me.m_isStopRequested, True)
        Volatile.Write(Me.m_Resume, False)
        Volatile.Write(Me.m_isPauseRequested, False)
        Me.m_stopWorkflowThread.[Set]()
        Me.m_pauseWorkflowThread.[Set]() 'to unlock thread if paused
        BackgroundWorker1.CancelAsync()
    End Sub
    ''' <summary>
    ''' Runs on the worker thread; the check box decides between a single pass and one pass per
    ''' listed file.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If chkbxApplyToAll.Checked = True Then
            BgWrkrDoWorkAllCaptures(e)
        Else
            BgWrkrDoWork(e)
        End If
        m_wfItem = Nothing
    End Sub

    ''' <summary>
    ''' Loads each listed file and runs the whole workflow on it when the load reports success. A
    ''' Stop does not end this loop: CancellationPending stays set, so each remaining file is still
    ''' loaded, and its pass exits at the first check.
    ''' </summary>
    Private Sub BgWrkrDoWorkAllCaptures(ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' CaptureList is built when the box is checked, not when Go is pressed, so files added to
        ' the folder after that are left out. Only LIVEMODE and POSTPROCESSMODE load anything; with any
        ' other value every file is skipped.
        For Each item As String In CaptureList
            If (g_ProgramMode = POSTPROCESSMODE) Then
                Orion_Post_LoadCapture(item, 1)
                MainDisplay_ShowingLoadedTracks()
                If (Orion_Post_CaptureIsLoaded() <> 0) Then
                    BgWrkrDoWork(e)
                End If
            ElseIf (g_ProgramMode = LIVEMODE) Then
                Orion_Live_LoadCapture(item, 1)
                MainDisplay_ShowingLiveData()
                If (Orion_Live_CaptureIsLoaded() <> 0) Then
                    BgWrkrDoWork(e)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each pass runs the panel's children in index order. Before each task it checks for
    ''' cancellation, waits on the pause event and checks the stop event; then DoTask runs on the UI
    ''' thread through Invoke, which blocks until it returns.
    ''' </summary>
    Private Sub BgWrkrDoWork(ByVal e As System.ComponentModel.DoWorkEventArgs)
        Volatile.Write(Me.m_CurrentTaskIndex, 0)
        For i As Integer = 0 To Me.m_Workflow.Controls.Count - 1
            If Me.BackgroundWorker1.CancellationPending Then
                e.Cancel = True
                Exit For
            Else
                ' While a pause is pending, i jumps to m_CurrentTaskIndex, and the wait below
                ' blocks until ResumeExecution or StopExecution sets the event. m_CurrentTaskIndex
                ' starts at 0 in each pass and is increased once after each task, so it is i.
                If Me.m_Resume AndAlso Me.m_CurrentTaskIndex < Me.m_Workflow.Controls.Count Then
                    Volatile.Write(i, Me.m_CurrentTaskIndex)
                    Volatile.Write(Me.m_Resume, False)
                End If
                ' Wait here until resume execution require
                Me.m_pauseWorkflowThread.WaitOne(Timeout.Infinite)

                If (Me.m_stopWorkflowThread.WaitOne(0)) Then
                    StopExecution()
                    e.Cancel = True
                    Exit For
                End If
                If TypeOf (Me.m_Workflow.Controls(i)) Is WorkflowItem Then
                    Dim currentItem As WorkflowItem
                    m_wfItem = (CType((Me.m_Workflow.Controls(i)), WorkflowItem))
                    currentItem = m_wfItem
                    ' currentItem is a local variable, so the lambda captures this item rather
                    ' than reading the shared field.
                    Invoke(New MethodInvoker(Sub() currentItem.DoTask(Nothing, 0, 0, False)))
                    Volatile.Write(Me.m_CurrentTaskIndex, Me.m_CurrentTaskIndex + 1)
                    ' Half a second passes after every task, including the last, and a Stop or
                    ' Pause takes effect only after it.
                    Thread.Sleep(500)
                End If

            End If

        Next i
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns. An error takes priority over cancellation; a
    ''' cancelled run shows the paused or stopped message according to the flags, and shows nothing
    ''' if neither flag is set. Pause by itself never ends a run, since PauseExecution neither
    ''' cancels the worker nor sets the stop event.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If (Not (e.Error Is Nothing)) Then
            MessageBox.Show(My.Resources.Resources.strTherewasanerrorPleasereportthistoMACcustomerservice + e.Error.Message)
        ElseIf (e.Cancelled) Then
            If (m_isPauseRequested) Then
                MessageBox.Show(My.Resources.Resources.strTasksPaused)
            ElseIf (m_isStopRequested) Then
                MessageBox.Show(My.Resources.Resources.strTasksStopped)
            End If
        Else
            MessageBox.Show(My.Resources.Resources.strTaskscompleted)
        End If
        '
        ' Enable the Go button, reset the rest of the buttons to disabled
        '
        GoButton.Enabled = True
        GoButton.Visible = True
        PauseButton.Visible = False
        PauseButton.Enabled = False

        ' Clearing the flags makes the next Go a fresh start in StartExecution; the stop event
        ' stays set until that start resets it.
        Volatile.Write(Me.m_Resume, False)
        Volatile.Write(Me.m_isPauseRequested, False)
        Volatile.Write(Me.m_isStopRequested, False)

    End Sub

    ''' <summary>
    ''' Unchecking drops the list; each check rebuilds it from the current folder.
    ''' </summary>
    Private Sub chkbxApplyToAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkbxApplyToAll.CheckedChanged
        If chkbxApplyToAll.Checked = True Then
            CaptureList = BuildCaptureList()
        Else
            CaptureList = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Collects bare file names, not paths, of files in the current directory whose extension is
    ''' .cap in any case, posting each name to the status bar. GetFiles promises no order, so the
    ''' captures run in whatever order the file system returns. On an exception, the error is shown
    ''' and the names gathered so far are returned.
    ''' </summary>
    Private Function BuildCaptureList() As List(Of String)
        Dim myList As New List(Of String)
        Try
            Dim DI As New System.IO.DirectoryInfo(CurDir())
            Dim aryFI As System.IO.FileInfo() = DI.GetFiles()
            Dim fi As System.IO.FileInfo
            'Add capture files to list
            For Each fi In aryFI
                If fi.Extension = ".cap" Then
                    myList.Add(fi.Name)
                    MainForm.SetStatusBarText("Added " & fi.Name, True)
                End If
            Next
            'Add voice track files to list
            If g_ProgramMode = LIVEMODE Then
                ' In LIVEMODE the .vc1 files are queued after all the .cap files.
                Dim aryFiles As System.IO.FileInfo() = DI.GetFiles()
                Dim file As System.IO.FileInfo
                For Each file In aryFiles
                    If file.Extension = ".vc1" Then
                        myList.Add(file.Name)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("exception thrown in File Selection combo = " & ex.ToString)
        End Try
        Return myList
    End Function
    ''' <summary>
    ''' Nothing until chkbxApplyToAll is checked and again after it is unchecked;
    ''' BgWrkrDoWorkAllCaptures reads it only when the box is checked.
    ''' </summary>
    Private Property CaptureList As List(Of String)

End Class
