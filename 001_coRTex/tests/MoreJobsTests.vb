''' <summary>
''' More jobs in one start: the data views (with the analysis form), virtual-marker definitions,
''' HTR and project export with nothing loaded, and workflow runs (paused, resumed and stopped).
''' </summary>
Public Class MoreJobsStart
    Public ReadOnly Seen As Dictionary(Of String, String) = JobStarts.StartKeepingSettings("Watchdog,Post,DataViews,VirtualMarkers,ExportHtrPrj,WorkflowPause,Workflow,WorkflowSave,WorkflowRemoveMarkerSet")
End Class

Public Class MoreJobsTests
    Implements IClassFixture(Of MoreJobsStart)

    Private ReadOnly m_Seen As Dictionary(Of String, String)

    Public Sub New(start As MoreJobsStart)
        m_Seen = start.Seen
        DriverSteps.AssertRanClean(m_Seen)
    End Sub

    <Fact>
    Public Sub EachDataViewBindsTheSelectedPaneWithNoErrorBox()
        Assert.Equal("2,1,9,10,11,8,0,13,14,15,5", m_Seen("DataViews"))
        Assert.Equal("Analysis", m_Seen("AnalysisForm"))
    End Sub

    <Fact>
    Public Sub AnAddedVirtualMarkerIsCountedAndAnEditChangesIt()
        Assert.Equal("V_1|V_2|Knee,3|Hip,4", m_Seen("VirtualMarkers"))
    End Sub

    <Fact>
    Public Sub HtrExportNeedsAMarkerSetAndPrjExportAsksWhereToSave()
        Assert.Equal("Mo MarkerSet to export HTR for", m_Seen("ExportHtr"))
        Assert.Equal("Export Project File|Project Files (*.prj)|*.prj", m_Seen("ExportPrj"))
    End Sub

    <Fact>
    Public Sub AWorkflowRunsItsTaskAndSaysSo()
        Assert.Equal("Tasks completed", m_Seen("WorkflowDone"))
        Assert.Equal(CStr(coRTex.GlobalScope.TYPE_3D_PERSPECTIVE), m_Seen("Workflow"))
        Assert.Equal("jobs_task.sky,ran", m_Seen("WorkflowSky"))
    End Sub

    <Fact>
    Public Sub APausedWorkflowGoesOnWithGoAndStopsWithStop()
        Assert.Equal("a|abc,Tasks completed", m_Seen("WorkflowResumed"))
        Assert.Equal("a|a,Tasks Stopped", m_Seen("WorkflowStopped"))
    End Sub

    <Fact>
    Public Sub ASavedWorkflowKeepsACaptureNameMadeOfDigits()
        Assert.Equal("001", m_Seen("WorkflowSaved"))
    End Sub

    <Fact>
    Public Sub SavingOverAWorkflowsFileWritesNothingWhenSaveAsIsCancelled()
        Assert.True(m_Seen.ContainsKey("WorkflowSaveAs"))
        Assert.Equal("001", m_Seen("WorkflowSavedAgain"))
    End Sub

    <Fact>
    Public Sub AnOpenedWorkflowGivesATaskOnlyItsOwnInputAndReportsAFileCutShort()
        Assert.Equal("001|0", m_Seen("WorkflowOpened"))
        Assert.Equal("True", m_Seen("WorkflowOpenCutShown"))
    End Sub

    <Fact>
    Public Sub AWorkflowRemovesTheMarkerSetPickedFromTheCapturesSets()
        Assert.Equal("walk,ball|walk", m_Seen("WorkflowRemoveMarkerSet"))
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Binds the selected pane to each view of the Data View menu in turn: the pane types in order
    ' (an error box is left to the watchdog, which notes it). The web view is left out: Mono's
    ' WebBrowser has no engine here, so it gives the view no document to write into.
    Public Shared Sub DataViews(main As coRTex.MainForm, seen As List(Of String))
        Dim types As New List(Of Integer)
        For Each view As ToolStripItem In {main.ToolStripMenuItem_DataViews_2D_Display, main.ToolStripMenuItem_Dataviews_ColorVideo, main.ToolStripMenuItem_DataViews_SkeletonGraphs,
                                           main.ToolStripMenuItem_DataViews_AnalysisGraphs, Item(main, "ToolStripMenuItem_DataViews_DocView"),
                                           main.ToolStripMenuItem_DataViews_PresentationGraphs, main.ToolStripMenuItem_DataViews_EmptyView, main.ToolStripMenuItem_DataViews_SolverStats,
                                           main.SkyFeedbackToolStripMenuItem, main.AsyncDeviceGraphsToolStripMenuItem, main.ToolStripMenuItem_DataViews_AnalogDisplay}
            view.PerformClick()
            Application.DoEvents()
            types.Add(main.GraphicsControl.GetPaneDataType(main.GraphicsControl.GetSelectedPaneIndex()))
        Next
        seen.Add("DataViews=" & String.Join(",", types))
        Dim analysis As Form = Shown(Of coRTex.AnalysisForm)()
        seen.Add("AnalysisForm=" & If(analysis Is Nothing, "(none)", analysis.Text))
        If analysis IsNot Nothing Then analysis.Hide()
    End Sub

    ' Tools, Virtual Marker Definitions: the name offered, OK adds "Knee" (type 3), the name offered
    ' next; then editing marker 0 shows it and OK changes it to "Hip" (type 4).
    Public Shared Sub VirtualMarkers(main As coRTex.MainForm, seen As List(Of String))
        Dim names As New List(Of String)
        main.ToolStripMenuItem_Tools_VirtualMarkerDefinitions.PerformClick()
        Dim form As Form = Shown(Of coRTex.VMdefnForm)()
        Dim name As Control = form.Controls.OfType(Of TextBox)().First()
        Dim type As NumericUpDown = form.Controls.OfType(Of NumericUpDown)().First()
        names.Add(name.Text)
        name.Text = "Knee"
        type.Value = 3
        form.AcceptButton.PerformClick()
        main.ToolStripMenuItem_Tools_VirtualMarkerDefinitions.PerformClick()
        names.Add(name.Text)
        form.CancelButton.PerformClick()
        coRTex.ModelEditTools.EditVMarker(0)
        names.Add(name.Text & "," & type.Value)
        name.Text = "Hip"
        type.Value = 4
        form.AcceptButton.PerformClick()
        coRTex.ModelEditTools.EditVMarker(0)
        names.Add(name.Text & "," & type.Value)
        form.CancelButton.PerformClick()
        seen.Add("VirtualMarkers=" & String.Join("|", names))
    End Sub

    ' File, Export HTR, Save As with no marker set; Import Legacy Data's Export PRJ, cancelled.
    Public Shared Sub ExportHtrPrj(main As coRTex.MainForm, seen As List(Of String))
        main.ToolStripMenuItem_File_Export_Htr_file.PerformClick()
        Dim popup As Form = Shown(Of coRTex.SkeletonOptionsPopup)()
        WhenMessageShown(seen, "ExportHtr")
        Press(Find(popup, "SaveHtrAs"))
        popup.Close()
        main.ImportLegacyDataToolStripMenuItem.PerformClick()
        Dim legacy As Form = Shown(Of coRTex.LegacyDataDialog)()
        WhenFileDialogShown(seen, "ExportPrj")
        Press(Find(legacy, "m_btnExportPrj"))
        legacy.Close()
    End Sub

    ' Workflow tab: in a working folder with a script, adds its Local Sky Scripts task, picked by
    ' its file name, and the 3D Perspective View task, Go, and waits for the run's message; then the
    ' selected pane's type, and the script task's label with what its script wrote.
    Public Shared Sub Workflow(main As coRTex.MainForm, seen As List(Of String))
        Dim flow As coRTex.WorkflowControl = main.ctlWorkflowPanel
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim script As String = Path.Combine(Directory.CreateDirectory(folder).FullName, "jobs_task.sky")
        File.WriteAllText(script, "Sub SkyMain()" & vbLf & "    System.IO.File.WriteAllText(""" & script & ".out"", ""ran"")" & vbLf & "End Sub" & vbLf)
        main.SetWorkingDirectory(folder)
        flow.PopulateCategoryPicker()
        CType(Find(flow, "m_cboCategory"), ComboBox).SelectedItem = "Local Sky Scripts"
        Dim tasks As ComboBox = CType(Find(flow, "m_cboTask"), ComboBox)
        tasks.SelectedItem = tasks.Items.Cast(Of Object)().FirstOrDefault(Function(t) t.ToString() = "jobs_task.sky")
        Press(Find(flow, "m_btnAdd"))
        CType(Find(flow, "m_cboCategory"), ComboBox).SelectedItem = "Data Views"
        CType(Find(flow, "m_cboTask"), ComboBox).SelectedItem = coRTex.HotKeyTask.ThreeDData
        Press(Find(flow, "m_btnAdd"))
        WhenMessageShown(seen, "WorkflowDone")
        Item(flow, "GoButton").PerformClick()
        PumpUntil(Function() seen.Any(Function(l) l.StartsWith("WorkflowDone=")), 20)
        seen.Add("Workflow=" & main.GraphicsControl.GetPaneDataType(main.GraphicsControl.GetSelectedPaneIndex()))
        Dim label As Control = Find(flow, "m_lblName")
        seen.Add("WorkflowSky=" & label.Text & "," & If(File.Exists(script & ".out"), File.ReadAllText(script & ".out"), ""))
        Directory.Delete(folder, True)
    End Sub

    ' Workflow tab: three Local Sky Scripts tasks that write a, b and c; after a pause with no run,
    ' Go, Pause once a is written, then Go again: what the scripts wrote by the pause and in all, and
    ' the run's message. Then the same run with Stop in place of the second Go; New clears the tasks.
    Public Shared Sub WorkflowPause(main As coRTex.MainForm, seen As List(Of String))
        Dim flow As coRTex.WorkflowControl = main.ctlWorkflowPanel
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim written As String = Path.Combine(folder, "written.txt")
        For Each letter As String In {"a", "b", "c"}
            File.WriteAllText(Path.Combine(folder, letter & ".sky"), "Sub SkyMain()" & vbLf & "    System.IO.File.AppendAllText(""" & written & """, """ & letter & """)" & vbLf & "End Sub" & vbLf)
        Next
        main.SetWorkingDirectory(folder)
        flow.PopulateCategoryPicker()
        CType(Find(flow, "m_cboCategory"), ComboBox).SelectedItem = "Local Sky Scripts"
        Dim tasks As ComboBox = CType(Find(flow, "m_cboTask"), ComboBox)
        For Each letter As String In {"a", "b", "c"}
            tasks.SelectedItem = tasks.Items.Cast(Of Object)().FirstOrDefault(Function(t) t.ToString() = letter & ".sky")
            Press(Find(flow, "m_btnAdd"))
        Next
        ' The Pause Workflow hotkey with no run going leaves a pause behind.
        coRTex.Actions.Action_PauseWorkflow()
        For Each again As String In {"GoButton", "StopButton"}
            File.Delete(written)
            Dim key As String = If(again = "GoButton", "WorkflowResumed", "WorkflowStopped")
            Dim box As Func(Of String) = Function() seen.FirstOrDefault(Function(l) l.StartsWith(key & "Box="))
            WhenMessageShown(seen, key & "Box")
            Item(flow, "GoButton").PerformClick()
            PumpUntil(Function() File.Exists(written), 10)
            Dim before As String = If(File.Exists(written), File.ReadAllText(written), "")
            Item(flow, "PauseButton").PerformClick()
            PumpUntil(Function() False, 2)
            Item(flow, again).PerformClick()
            PumpUntil(Function() box() IsNot Nothing, 10)
            seen.Add(key & "=" & before & "|" & If(File.Exists(written), File.ReadAllText(written), "") & "," & If(box(), "=(none)").Split("="c)(1))
            ' A run left paused is stopped, so that the steps after this one find it ended.
            If box() Is Nothing Then Item(flow, "StopButton").PerformClick()
            PumpUntil(Function() box() IsNot Nothing, 10)
        Next
        Item(flow, "NewButton").PerformClick()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(folder, True)
    End Sub

    ' The input controls of the workflow's tasks, in the order the tasks run.
    Private Shared Function TaskInputs(flow As coRTex.WorkflowControl) As IEnumerable(Of Control)
        Return From item In Find(flow, "m_Workflow").Controls.OfType(Of coRTex.WorkflowItem)() From row In item.Controls(0).Controls.OfType(Of TableLayoutPanel)() From input As Control In row.Controls Select input
    End Function

    ' Lets the program run until done gives True or the seconds have passed.
    Private Shared Sub PumpUntil(done As Func(Of Boolean), seconds As Integer)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until done() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' Workflow tab: adds Set Name of Capture, types 001 as the name and saves the workflow as a file;
    ' then the name the file keeps for the task, and what the save and the opens below leave.
    Public Shared Sub WorkflowSave(main As coRTex.MainForm, seen As List(Of String))
        Dim flow As coRTex.WorkflowControl = main.ctlWorkflowPanel
        ' The step before removed the folder it worked in. The dialog opens on a new empty one: Mono's
        ' file dialog can hang when it closes while it makes thumbnails of images in its folder.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Directory.SetCurrentDirectory(folder)
        CType(Find(flow, "m_cboCategory"), ComboBox).SelectedItem = coRTex.WorkflowTask.SetCaptureName.Category.Text
        CType(Find(flow, "m_cboTask"), ComboBox).SelectedItem = coRTex.WorkflowTask.SetCaptureName
        Press(Find(flow, "m_btnAdd"))
        Dim name As TextBox = TaskInputs(flow).OfType(Of TextBox)().Single()
        name.Text = "001"
        Dim saved As String = Path.Combine(folder, "jobs_workflow.xml")
        WhenFileDialogShown(saved)
        Item(flow, "SaveAsButton").PerformClick()
        Dim doc As New System.Xml.XmlDocument()
        doc.Load(saved)
        seen.Add("WorkflowSaved=" & doc.SelectSingleNode("//Task[@InputType='String']/@InputValue").Value)
        ' Save under the name of that file, with another capture name: Save As opens, and is cancelled.
        Find(flow, "txtbxWorkflow").Text = "jobs_workflow.xml"
        name.Text = "002"
        WhenFileDialogShown(seen, "WorkflowSaveAs")
        Item(flow, "SaveButton").PerformClick()
        doc.Load(saved)
        seen.Add("WorkflowSavedAgain=" & doc.SelectSingleNode("//Task[@InputType='String']/@InputValue").Value)
        ' Opens a file of two such tasks, the second with no input, then a file that is cut short.
        Dim second As System.Xml.XmlElement = CType(doc.SelectSingleNode("//Task[@InputType='String']").CloneNode(False), System.Xml.XmlElement)
        second.RemoveAttribute("InputValue")
        doc.DocumentElement.AppendChild(second)
        doc.Save(saved)
        WhenFileDialogShown(saved)
        Item(flow, "OpenButton").PerformClick()
        seen.Add("WorkflowOpened=" & String.Join("|", TaskInputs(flow).OfType(Of TextBox)().Select(Function(box) box.Text)))
        File.WriteAllText(saved, "<Workflow><Task")
        WhenMessageShown(seen, "WorkflowOpenCut")
        WhenFileDialogShown(saved)
        Item(flow, "OpenButton").PerformClick()
        seen.Add("WorkflowOpenCutShown=" & seen.Any(Function(l) l.StartsWith("WorkflowOpenCut=")))
        Item(flow, "NewButton").PerformClick()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(folder, True)
    End Sub

    ' In a working folder with two marker-set files, File, Add MarkerSet for each, then a workflow of
    ' Remove Marker Set with ball picked, Go: the marker-set tabs before and after the run.
    Public Shared Sub WorkflowRemoveMarkerSet(main As coRTex.MainForm, seen As List(Of String))
        Dim flow As coRTex.WorkflowControl = main.ctlWorkflowPanel
        Dim folder As String = FolderWith(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()), "sets", "walk.mars", "ball.mars")
        main.SetWorkingDirectory(folder)
        For Each name As String In {"walk.mars", "ball.mars"}
            WhenFileDialogShown(Path.Combine(folder, name))
            Click(main, "mnuAddMarkerSet")
        Next
        Dim tabs As Func(Of String) = Function() String.Join(",", main.ctlMainMarkerSetSelector.MarkerSetTabs.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
        Dim before As String = tabs()
        CType(Find(flow, "m_cboCategory"), ComboBox).SelectedItem = coRTex.WorkflowTask.RemoveMarkerSet.Category.Text
        CType(Find(flow, "m_cboTask"), ComboBox).SelectedItem = coRTex.WorkflowTask.RemoveMarkerSet
        Press(Find(flow, "m_btnAdd"))
        Dim sets As ComboBox = TaskInputs(flow).OfType(Of ComboBox)().Single()
        sets.SelectedIndex = sets.FindString("ball")
        WhenMessageShown(seen, "WorkflowRemoveMarkerSetDone")
        Item(flow, "GoButton").PerformClick()
        PumpUntil(Function() seen.Any(Function(l) l.StartsWith("WorkflowRemoveMarkerSetDone=")), 20)
        seen.Add("WorkflowRemoveMarkerSet=" & before & "|" & tabs())
        Item(flow, "NewButton").PerformClick()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(folder, True)
    End Sub

End Class
