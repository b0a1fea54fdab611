''' <summary>
''' Jobs that run on past the engine's answers (path helpers, link-stretch text, clip planes, system
''' bounds, no main marker set, live devices): each test reads what one job of the started program
''' did, from two starts shared by the tests of this class.
''' </summary>
Public Class EngineAnswersTests
    Implements IClassFixture(Of EngineAnswersTests.Starts)

    ''' <summary>The two starts: the file jobs on small files the steps make, then the settings,
    ''' skeleton and devices jobs.</summary>
    Public Class Starts
        ''' <summary>
        ''' An xUnit class fixture, so both starts run once and all tests of the class share them.
        ''' Files runs only EngineFileJobs; Others runs three steps in one start.
        ''' </summary>
        Public ReadOnly Files As Dictionary(Of String, String) = StartTests.Start("EngineFileJobs")
        Public ReadOnly Others As Dictionary(Of String, String) = StartTests.Start("EngineSettingsJobs,EngineSkeletonJob,EngineDeviceJobs")
    End Class

    Private ReadOnly m_Seen As Starts

    Public Sub New(ByVal seen As Starts)
        m_Seen = seen
    End Sub

    ' Asserts that the job ran with no message box or exception and left result behind.
    Friend Shared Sub AssertJob(ByVal seen As Dictionary(Of String, String), ByVal job As String, ByVal result As String)
        ' "<job>Box" is the key MessageBoxes uses while s_Job holds the job's name, and
        ' "<job>Error" is the key Job adds when the job throws. Their text becomes the failure
        ' message.
        Assert.False(seen.ContainsKey(job & "Box"), If(seen.ContainsKey(job & "Box"), seen(job & "Box"), ""))
        Assert.False(seen.ContainsKey(job & "Error"), If(seen.ContainsKey(job & "Error"), seen(job & "Error"), ""))
        ' seen(job) throws KeyNotFoundException if the job never recorded its result.
        Assert.Equal(result, seen(job))
    End Sub

    <Fact>
    Public Sub LoadSetupMakesTheSetupFolderTheWorkingFolder()
        ' "setup" is the name of the working folder after Load Setup chose setup/walk.cal.
        AssertJob(m_Seen.Files, "LoadSetup", "setup")
    End Sub

    <Fact>
    Public Sub LoadCaptureTakesACapFile()
        AssertJob(m_Seen.Files, "LoadCapture", "post")
    End Sub

    <Fact>
    Public Sub LoadCaptureLiveTakesACapFileAndMakesItsFolderTheWorkingFolder()
        AssertJob(m_Seen.Files, "LoadCaptureLive", "live")
    End Sub

    <Fact>
    Public Sub AdditionalCapturesListsTheCapturesAddedShadesThemAndSavesAndLoadsTheirList()
        ' Four parts joined by "|": the rows after two adds, then each row's shade (black, then
        ' white), then the rows after both are removed (empty), then the rows after the saved list
        ' is loaded.
        AssertJob(m_Seen.Files, "AdditionalCaptures", "walk.cap,more.cap|0,0,0/255,255,255||walk.cap,more.cap")
    End Sub

    <Fact>
    Public Sub AdditionalCapturesRemovesEverySelectedCapture()
        ' Before the removal the grid holds the two captures the previous job loaded from its
        ' list; after it, none.
        AssertJob(m_Seen.Files, "AdditionalCapturesRemove", "walk.cap,more.cap|")
    End Sub

    <Fact>
    Public Sub BattingTrakSubjectWithACommaInItsNotesReadsBack()
        ' "True" is what the read method returned, and the notes come back with their comma
        ' intact.
        AssertJob(m_Seen.Files, "BattingSubject", "True|sore, left knee")
    End Sub

    <Fact>
    Public Sub ImportLegacyDataShowsTheProjectChosen()
        AssertJob(m_Seen.Files, "LegacyProject", "Selected project file: walk.prj")
    End Sub

    <Fact>
    Public Sub LegacyBatchImportFindsTheSetupBesideTheProject()
        ' The setup cell, then True for the red row, then True because the working folder is not
        ' the project's folder.
        AssertJob(m_Seen.Files, "LegacyBatchSetup", "Import_walk.cal,True,True")
    End Sub

    <Fact>
    Public Sub QuickFilesLoadsACalFileClicked()
        AssertJob(m_Seen.Files, "QuickFilesCal", "quick")
    End Sub

    <Fact>
    Public Sub QuickFilesSetsACapturesStatusThroughItsEditorAndTheCellShowsItsImage()
        ' True when the whole editor and the Edit button show, then "|", then: not editing after
        ' OK, editor hidden, cell image 24 wide, and still 24 after Refresh.
        AssertJob(m_Seen.Files, "QuickFilesStatus", "True|False,False,24,24")
    End Sub

    <Fact>
    Public Sub CaptureStatusConfigReplacesAnImageOfAnotherTypeAndRefusesANameNoFileCanTake()
        Assert.False(m_Seen.Files.ContainsKey("StatusImageError"), If(m_Seen.Files.ContainsKey("StatusImageError"), m_Seen.Files("StatusImageError"), ""))
        ' Only Seen.jpg is left among the Seen.* files, so the jpg replaced the png. The refused
        ' rename leaves the name Seen, with an image 20 wide.
        Assert.Equal("Seen.jpg|Seen,20", m_Seen.Files("StatusImage"))
        Assert.Equal("A status name cannot contain characters not allowed in file names", m_Seen.Files("StatusImageBox"))
    End Sub

    <Fact>
    Public Sub QuickFilesListsAFileWhoseExtensionIsUpperCase()
        ' Recorded by the QuickFilesCal step while it lists the .cal files: RUN.CAL before
        ' walk.cal.
        AssertJob(m_Seen.Files, "QuickFilesUpperCase", "RUN.CAL,walk.cal")
    End Sub

    <Fact>
    Public Sub SettingsOpenTwiceOnEveryPageAndKeepTheValuesChanged()
        ' Nine pages at each of the two openings, then the marker slots, max residual and V Join
        ' as set at the first opening.
        AssertJob(m_Seen.Others, "Settings", "9,9,300,7,True")
    End Sub

    <Fact>
    Public Sub CreateSimmOrthotrakSkeletonOpensItsFormWithNoMarkerSet()
        ' The box about the missing marker set is expected; the form still opens, and no exception
        ' may occur.
        Assert.Equal("No MarkerSet selected.", m_Seen.Others("OrthotrakBox"))
        Assert.False(m_Seen.Others.ContainsKey("OrthotrakError"), If(m_Seen.Others.ContainsKey("OrthotrakError"), m_Seen.Others("OrthotrakError"), ""))
        Assert.Equal("True", m_Seen.Others("Orthotrak"))
    End Sub

    <Fact>
    Public Sub AddEncoderAndAddDelsysShowEachDeviceInTheTreeAndGrid()
        AssertJob(m_Seen.Others, "AddEncoder", "Encoders/[Encoder] Encoder 1,True")
        AssertJob(m_Seen.Others, "AddDelsys", "EMGs and IMUs/Delsys Trigno Base 2,True")
    End Sub

    <Fact>
    Public Sub TheEnginesGlovesShowUnderGlovesAndEachOpensItsCalibration()
        Assert.False(m_Seen.Others.ContainsKey("GlovesError"), If(m_Seen.Others.ContainsKey("GlovesError"), m_Seen.Others("GlovesError"), ""))
        ' Each glove under its type node, with its calibration dialog's title and True for the
        ' main window being enabled again afterwards.
        Assert.Equal("Cybergloves/Cyberglove 1=Glove Calibration - Cyberglove 1:True,ShapeHand Gloves/Shapehand Glove 1=Glove Calibration - Shapehand Glove 1:True", m_Seen.Others("Gloves"))
        ' Done in the Shapehand glove's calibration asks whether to save it.
        Assert.Equal("Save Calibration?", m_Seen.Others("GlovesBox"))
    End Sub

End Class

Partial Friend Class DriverSteps

    ' The job at hand, under whose name MessageBoxes records the message boxes that come up.
    Private Shared s_Job As String

    ' Records the text of every message box that comes up while the steps run under
    ' "<job at hand>Box" (several joined by " | ") and closes it with its first button's answer.
    Private Shared Sub MessageBoxes(ByVal seen As List(Of String))
        ' Each call starts its own timer, and that timer runs for the rest of the start. Its ticks
        ' come only while messages are pumped, by DoEvents or a modal loop, so boxes shown by a
        ' modal call are caught inside that call.
        Dim poll As New Timer With {.Interval = 200}
        AddHandler poll.Tick, Sub()
                                  ' Matched by the type name "MessageBoxForm". ToList copies the
                                  ' matches first, because closing a box changes
                                  ' Application.OpenForms during the loop.
                                  For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm").ToList()
                                      Dim text As String = MessageText(box)
                                      ' For example, a first box "No MarkerSet selected." under
                                      ' job Orthotrak adds "OrthotrakBox=No MarkerSet selected.",
                                      ' and a second box appends " | " and its own text to that
                                      ' same entry.
                                      Dim i As Integer = seen.FindIndex(Function(l) l.StartsWith(s_Job & "Box="))
                                      If i < 0 Then seen.Add(s_Job & "Box=" & text) Else seen(i) &= " | " & text
                                      box.Close()
                                  Next
                              End Sub
        poll.Start()
    End Sub

    ' Runs one job under its name: message boxes and an exception it ends in are recorded for it.
    Private Shared Sub Job(ByVal seen As List(Of String), ByVal name As String, ByVal act As Action)
        ' Set before act runs, so any box shown during it is recorded under this job's name.
        s_Job = name
        Try
            act()
        Catch ex As Exception
            ' Line feeds become spaces, so the whole exception stays in one "name=value" entry.
            seen.Add(name & "Error=" & ex.ToString().Replace(vbLf, " "))
        End Try
        ' Pumps messages once more while s_Job still names this job, so timer ticks and closes
        ' still pending are handled before the next job takes over.
        Application.DoEvents()
    End Sub

    ' Makes a folder of the given name with the named files in it (a line of text each: the
    ' engine stand-in reads none of them).
    Private Shared Function FolderWith(ByVal root As String, ByVal name As String, ParamArray files() As String) As String
        ' CreateDirectory raises no error for a folder that already exists, so FolderWith can be
        ' called again on the same name.
        Dim folder As String = Path.Combine(root, name)
        Directory.CreateDirectory(folder)
        For Each f As String In files
            ' Each file gets the single line "test". The returned value is the folder, not a file,
            ' so callers combine the file name again.
            File.WriteAllText(Path.Combine(folder, f), "test" & vbLf)
        Next
        Return folder
    End Function

    Public Shared Sub EngineFileJobs(main As coRTex.MainForm, seen As List(Of String))
        ' A random folder under temp, so each start begins with fresh files.
        Dim root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        MessageBoxes(seen)

        Job(seen, "LoadSetup", Sub()
                                   ' The file dialog is answered before the click, since Load
                                   ' Setup's dialog is modal and the click returns only after it
                                   ' closes.
                                   WhenFileDialogShown(Path.Combine(FolderWith(root, "setup", "walk.cal"), "walk.cal"))
                                   main.mnuLoadSetup.PerformClick()
                                   ' CurDir is the working folder; the test expects "setup".
                                   seen.Add("LoadSetup=" & Path.GetFileName(CurDir()))
                               End Sub)

        ' Load Capture shows its options window, which opens the file dialog; the file chosen,
        ' its Open button loads it. Post: the capture the program records as last loaded; live:
        ' the working folder.
        Job(seen, "LoadCapture", Sub()
                                     WhenCaptureChosen(Path.Combine(FolderWith(root, "post", "walk.cap"), "walk.cap"))
                                     main.mnuLoadCapture.PerformClick()
                                     ' The private field m_LastLoadedCapture is read by
                                     ' reflection, and the name of its parent folder ("post") is
                                     ' recorded.
                                     Dim loaded As String = CStr(GetType(coRTex.MainForm).GetField("m_LastLoadedCapture", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main))
                                     seen.Add("LoadCapture=" & Path.GetFileName(Path.GetDirectoryName(loaded)))
                                 End Sub)
        Job(seen, "LoadCaptureLive", Sub()
                                         WhenCaptureChosen(Path.Combine(FolderWith(root, "live", "walk.cap"), "walk.cap"))
                                         Click(main, "mnuLoadCaptureLive")
                                         seen.Add("LoadCaptureLive=" & Path.GetFileName(CurDir()))
                                     End Sub)

        ' Additional Captures: two added (the rows), Auto Shade from black to white as the dialog
        ' comes (each capture's Color Shading row in the grid), the list saved and both removed (the
        ' rows), the list loaded (the rows).
        Job(seen, "AdditionalCaptures", Sub()
                                            ' One folder holds both captures, and the list file is
                                            ' later saved there too.
                                            Dim folder As String = FolderWith(root, "more", "walk.cap", "more.cap")
                                            Click(main, "ManageAdditionalCapturesToolStripMenuItem")
                                            Dim dialog As Form = Application.OpenForms.OfType(Of coRTex.AdditionalCapturesDialog)().First()
                                            For Each capture As String In {"walk.cap", "more.cap"}
                                                WhenFileDialogShown(Path.Combine(folder, capture))
                                                ' Each add answers its own file dialog first.
                                                ' Controls.Find with True also searches nested
                                                ' controls.
                                                CType(dialog.Controls.Find("btnAddCapture", True)(0), Button).PerformClick()
                                            Next
                                            Dim grid As DataGridView = CType(dialog.Controls.Find("gridCaptures", True)(0), DataGridView)
                                            ' A function, so it reads the grid again each time it
                                            ' is called; the capture name is in the first cell of
                                            ' each row.
                                            Dim rows As Func(Of String) = Function() String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                            Dim shown As New List(Of String) From {rows()}
                                            Press(Find(dialog, "btnAutoShade"))
                                            Dim shades As New List(Of String)
                                            For Each r As DataGridViewRow In grid.Rows
                                                grid.ClearSelection()
                                                r.Selected = True
                                                Dim editor As PropertyGrid = CType(Find(dialog, "gridProperties"), PropertyGrid)
                                                ' The Color Shading entry is found among the
                                                ' siblings of the property grid's selected item, for
                                                ' the capture in the selected row.
                                                Dim shade As Drawing.Color = editor.SelectedGridItem.Parent.GridItems.Cast(Of GridItem)().First(Function(p) p.Label = "Color Shading").Value
                                                ' Joined as "R,G,B", so black and white give
                                                ' "0,0,0/255,255,255".
                                                shades.Add(shade.R & "," & shade.G & "," & shade.B)
                                            Next
                                            shown.Add(String.Join("/", shades))
                                            Dim list As String = Path.Combine(folder, "both.caps")
                                            WhenFileDialogShown(list)
                                            Press(Find(dialog, "btnSaveList"))
                                            ' Both selected as the user clicks them, the first, then the second.
                                            grid.ClearSelection()
                                            ' Selected in the order a user would click them, first
                                            ' row then second.
                                            grid.Rows(0).Selected = True
                                            grid.Rows(1).Selected = True
                                            Press(Find(dialog, "btnRemoveCapture"))
                                            ' Expected empty after both are removed, which leaves
                                            ' an empty part between the "|" separators.
                                            shown.Add(rows())
                                            ' With no list written, the file dialog would stay open on its message that
                                            ' the file is not found.
                                            If File.Exists(list) Then
                                                WhenFileDialogShown(list)
                                                ' Loading the saved list should bring back
                                                ' "walk.cap,more.cap".
                                                Press(Find(dialog, "btnLoadList"))
                                            End If
                                            shown.Add(rows())
                                            ' The four readings are joined with "|" into the value
                                            ' AdditionalCaptures expects.
                                            seen.Add("AdditionalCaptures=" & String.Join("|", shown))
                                            dialog.Close()
                                        End Sub)

        ' Remove with both rows selected from the bottom up: the two captures the list loaded
        ' above, then the rows left.
        Job(seen, "AdditionalCapturesRemove", Sub()
                                                  Click(main, "ManageAdditionalCapturesToolStripMenuItem")
                                                  Dim dialog As Form = Application.OpenForms.OfType(Of coRTex.AdditionalCapturesDialog)().First()
                                                  Dim grid As DataGridView = CType(Find(dialog, "gridCaptures"), DataGridView)
                                                  Dim rows As Func(Of String) = Function() String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                                  ' The expected value relies on the dialog opening
                                                  ' with the two captures the previous job loaded, so
                                                  ' the order of the jobs matters.
                                                  Dim before As String = rows()
                                                  grid.ClearSelection()
                                                  ' The reverse of the order used in
                                                  ' AdditionalCaptures: bottom row first, then top.
                                                  grid.Rows(1).Selected = True
                                                  grid.Rows(0).Selected = True
                                                  Press(Find(dialog, "btnRemoveCapture"))
                                                  seen.Add("AdditionalCapturesRemove=" & before & "|" & rows())
                                                  dialog.Close()
                                              End Sub)

        ' BattingTrak's subject details, saved with a comma in the notes and read into a new panel
        ' (the module wants a licence, so its own save and read are called): read, and the notes.
        Job(seen, "BattingSubject", Sub()
                                        ' The members used below are non-public instance members,
                                        ' reached by reflection.
                                        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                                        Dim subject As String = Path.Combine(FolderWith(root, "batting"), "BattingTrak_subject.dat")
                                        Dim batting As Type = GetType(coRTex.BattingTrakControl)
                                        ' Reads a non-public property of the given control by name
                                        ' and casts it to MyTextEdit.
                                        Dim box As Func(Of Object, String, coRTex.MyTextEdit) = Function(o, n) CType(batting.GetProperty(n, flags).GetValue(o, Nothing), coRTex.MyTextEdit)
                                        Using saved As New coRTex.BattingTrakControl(), loaded As New coRTex.BattingTrakControl()
                                            box(saved, "txtName").SetText("Casey")
                                            box(saved, "txtNotes").SetText("sore, left knee")
                                            batting.GetMethod("WriteStudyOverviewFromUIToFile", flags).Invoke(saved, New Object() {subject, False})
                                            ' The read method's result comes back boxed, and CStr
                                            ' turns it into "True".
                                            Dim read As Object = batting.GetMethod("ReadStudyOverviewFromFileIntoUI", flags).Invoke(loaded, New Object() {subject})
                                            seen.Add("BattingSubject=" & CStr(read) & "|" & box(loaded, "txtNotes").Text)
                                        End Using
                                    End Sub)

        Job(seen, "LegacyProject", Sub()
                                       Dim project As String = Path.Combine(FolderWith(root, "legacy", "walk.prj"), "walk.prj")
                                       main.ImportLegacyDataToolStripMenuItem.PerformClick()
                                       Dim dialog As Form = Application.OpenForms.OfType(Of coRTex.LegacyDataDialog)().First()
                                       ' The batch tab is found anywhere in the dialog and
                                       ' selected, before its button is pressed.
                                       Dim batch As TabPage = CType(dialog.Controls.Find("m_tpBatchLoader", True)(0), TabPage)
                                       CType(batch.Parent, TabControl).SelectedTab = batch
                                       WhenFileDialogShown(project)
                                       CType(batch.Controls.Find("m_btnBatchPrj", True)(0), Button).PerformClick()
                                       ' The preview label is expected to read "Selected project
                                       ' file: walk.prj".
                                       seen.Add("LegacyProject=" & dialog.Controls.Find("m_lblPrjPreview", True)(0).Text)
                                       dialog.Close()
                                   End Sub)

        ' Batch import of a project chosen in a folder that is not the working folder, with its
        ' setup already made beside it: the setup row is named in the project's folder, so it is
        ' marked red as one that exists (setup name, red).
        Job(seen, "LegacyBatchSetup", Sub()
                                           ' Import_walk.cal is made beside the project ahead of
                                           ' time, so the batch preview finds an existing setup.
                                           Dim folder As String = FolderWith(root, "batch", "walk.prj", "walk.trb", "Import_walk.cal")
                                           main.ImportLegacyDataToolStripMenuItem.PerformClick()
                                           Dim dialog As Form = Application.OpenForms.OfType(Of coRTex.LegacyDataDialog)().First()
                                           Dim batch As TabPage = CType(dialog.Controls.Find("m_tpBatchLoader", True)(0), TabPage)
                                           CType(batch.Parent, TabControl).SelectedTab = batch
                                           WhenFileDialogShown(Path.Combine(folder, "walk.prj"))
                                           CType(batch.Controls.Find("m_btnBatchPrj", True)(0), Button).PerformClick()
                                           WhenFileDialogShown(Path.Combine(folder, "walk.trb"))
                                           CType(batch.Controls.Find("m_btnBatchTrx", True)(0), Button).PerformClick()
                                           Dim row As DataGridViewRow = CType(batch.Controls.Find("m_gridBatchPreview", True)(0), DataGridView).Rows(0)
                                           ' Column 2 holds the setup name. A row in red means the
                                           ' setup exists, and the last flag confirms the
                                           ' project's folder is not the working folder.
                                           seen.Add("LegacyBatchSetup=" & CStr(row.Cells(2).Value) & "," & (row.DefaultCellStyle.ForeColor = Drawing.Color.Red) & "," & (CurDir() <> folder))
                                           dialog.Close()
                                       End Sub)

        ' Quick Files: the user picks the folder in its tree, lists .cal files and clicks walk.cal;
        ' the names listed are shown too.
        Job(seen, "QuickFilesCal", Sub()
                                       Dim folder As String = FolderWith(root, "quick", "walk.cal", "RUN.CAL")
                                       main.ToolStripMenuItem_Tools_QuickFiles.PerformClick()
                                       Dim quick As Form = Application.OpenForms.OfType(Of coRTex.frmQuickFiles1)().First()
                                       ' Typed Object, so SelectedDirectory is set through late
                                       ' binding.
                                       Dim tree As Object = quick.Controls.Find("DirTree", True)(0)
                                       tree.SelectedDirectory = New DirectoryInfo(folder)
                                       Press(Find(quick, "CheckBoxCal"))
                                       Dim list As DataGridView = CType(quick.Controls.Find("FileList", True)(0), DataGridView)
                                       ' Recorded here under QuickFilesUpperCase while s_Job is
                                       ' still QuickFilesCal; it lists every .cal name the grid
                                       ' shows.
                                       seen.Add("QuickFilesUpperCase=" & String.Join(",", list.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value))))
                                       Dim row As Integer = list.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "walk.cal").Index
                                       ' A cell click on walk.cal's name, made through the
                                       ' protected OnCellClick. The working folder afterwards is
                                       ' expected to be "quick".
                                       GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(list, {New DataGridViewCellEventArgs(0, row)})
                                       seen.Add("QuickFilesCal=" & Path.GetFileName(CurDir()))
                                       quick.Close()
                                   End Sub)

        ' Quick Files' capture status: walk01.cap's status cell double-clicked (its second press
        ' begins the edit, as Mono's grid does on the current cell), Edit: Capture Status Config
        ' takes "Reviewed" with its image, the editor's Reviewed box ticked and OK. "<editor and the
        ' box's text whole>|<editing after OK>,<editor shown>,<cell image width>,<width after
        ' Refresh>" shown.
        Job(seen, "QuickFilesStatus", Sub()
                                          Dim folder As String = FolderWith(root, "status", "walk01.cap")
                                          ' A 20 by 20 PNG that Capture Status Config later takes
                                          ' as the Reviewed image.
                                          Dim picture As String = Path.Combine(root, "reviewed.png")
                                          Using b As New Bitmap(20, 20)
                                              b.Save(picture, Imaging.ImageFormat.Png)
                                          End Using
                                          main.ToolStripMenuItem_Tools_QuickFiles.PerformClick()
                                          Dim quick As Form = Application.OpenForms.OfType(Of coRTex.frmQuickFiles1)().First()
                                          Dim tree As Object = quick.Controls.Find("DirTree", True)(0)
                                          tree.SelectedDirectory = New DirectoryInfo(folder)
                                          Press(Find(quick, "CheckBoxCap"))
                                          Dim list As DataGridView = CType(Find(quick, "FileList"), DataGridView)
                                          ' The first column of type CaptureStatusColumn holds
                                          ' each capture's status.
                                          Dim column As Integer = list.Columns.OfType(Of coRTex.CaptureStatusColumn)().First().Index
                                          Dim row As Integer = list.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "walk01.cap").Index
                                          ' Scrolled so the column shows. GetCellDisplayRectangle
                                          ' returns an empty rectangle for a cell that is not
                                          ' displayed.
                                          list.FirstDisplayedScrollingColumnIndex = column
                                          Dim cell As Rectangle = list.GetCellDisplayRectangle(column, row, False)
                                          Dim mouse As Type = GetType(DataGridView)
                                          ' The first pass sends a press and release with one
                                          ' click. The second sends a press with two clicks, then
                                          ' OnCellDoubleClick, then the release.
                                          For Each clicks As Integer In {1, 2}
                                              Dim press As New MouseEventArgs(MouseButtons.Left, clicks, cell.X + 10, cell.Y + 5, 0)
                                              mouse.GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(list, {press})
                                              If clicks = 2 Then mouse.GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(list, {New DataGridViewCellEventArgs(column, row)})
                                              mouse.GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(list, {press})
                                          Next
                                          ' The cast throws InvalidCastException if the cell is
                                          ' not being edited with a CaptureStatusEditor.
                                          Dim editor As coRTex.CaptureStatusEditor = CType(list.EditingControl, coRTex.CaptureStatusEditor)
                                          Dim edit As Control = Find(editor, "btnEdit")
                                          Dim made As String = Nothing
                                          ' True when the editor is visible and the Edit button's
                                          ' whole area, converted to screen and then to editor
                                          ' coordinates, lies inside the editor's client area.
                                          Dim whole As Boolean = editor.Visible AndAlso editor.ClientRectangle.Contains(editor.RectangleToClient(edit.RectangleToScreen(edit.ClientRectangle)))
                                          ' Registered before Edit is pressed, because Edit opens
                                          ' the config modally and Press returns only when it
                                          ' closes.
                                          WhenShown(Function(f) TypeOf f Is coRTex.CaptureStatusConfig,
                                                    Sub(config)
                                                        Try
                                                            Dim grid As DataGridView = CType(Find(config, "m_Grid"), DataGridView)
                                                            ' The new row's name cell. BeginEdit(True) selects
                                                            ' its text, and EndEdit commits "Reviewed", which
                                                            ' moves the new row down by one.
                                                            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells(0)
                                                            grid.BeginEdit(True)
                                                            grid.EditingControl.Text = "Reviewed"
                                                            grid.EndEdit()
                                                            WhenFileDialogShown(picture)
                                                            ' Double-clicks the image cell of the row just
                                                            ' committed (NewRowIndex - 1). The file dialog it
                                                            ' opens is answered with the PNG.
                                                            mouse.GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, grid.NewRowIndex - 1)})
                                                            ' The cell's Tag holds the path of the image file
                                                            ' made, kept so the file can be deleted at the end.
                                                            made = CStr(grid.Rows(grid.NewRowIndex - 1).Cells(1).Tag)
                                                        Finally
                                                            ' Closed in Finally, so the modal loop ends and
                                                            ' Press(edit) returns even if a step throws.
                                                            config.Close()
                                                        End Try
                                                    End Sub)
                                          Press(edit)
                                          Dim box As Control = Find(editor, "m_CB")
                                          ' The box must also be at least 16 pixels wider than its
                                          ' measured text.
                                          whole = whole AndAlso box.Width >= TextRenderer.MeasureText(box.Text, box.Font).Width + 16
                                          Press(box)
                                          Press(Find(editor, "btnOK"))
                                          Dim shown As String = list.IsCurrentCellInEditMode & "," & editor.Visible & "," & CType(list.Rows(row).Cells(column).Value, Image).Width
                                          Press(Find(quick, "cmdRefresh"))
                                          ' The row is looked up again by name after Refresh,
                                          ' which rebuilds the list.
                                          row = list.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "walk01.cap").Index
                                          seen.Add("QuickFilesStatus=" & whole & "|" & shown & "," & CType(list.Rows(row).Cells(column).Value, Image).Width)
                                          quick.Close()
                                          ' The status image goes, so the next start has no Reviewed status.
                                          If made IsNot Nothing Then File.Delete(made)
                                      End Sub)

        ' Capture Status Config: a status "Seen" typed into the new row takes a .png, then a .jpg
        ' (the status image files named Seen), then is renamed "Se/en" (its name and its image's
        ' width after). Its image goes again.
        Job(seen, "StatusImage", Sub()
                                     Dim pictures As String = FolderWith(root, "pictures")
                                     ' The same 20 by 20 image is saved twice, as seen.png and as
                                     ' seen.jpg.
                                     For Each format As Imaging.ImageFormat In {Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg}
                                         Using b As New Bitmap(20, 20)
                                             b.Save(Path.Combine(pictures, "seen." & If(format Is Imaging.ImageFormat.Png, "png", "jpg")), format)
                                         End Using
                                     Next
                                     ' The project's default instance of the form, the one
                                     ' ShowDialog shows below.
                                     Dim config As coRTex.CaptureStatusConfig = coRTex.My.MyProject.Forms.CaptureStatusConfig
                                     Dim grid As DataGridView = CType(Find(config, "m_Grid"), DataGridView)
                                     Dim failed As Exception = Nothing
                                     Dim made As String = Nothing
                                     ' Matches only this instance. The handler runs inside
                                     ' ShowDialog's modal loop, once the form is up.
                                     WhenShown(Function(f) f Is config,
                                               Sub(f)
                                                   Try
                                                       grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells(0)
                                                       grid.BeginEdit(True)
                                                       grid.EditingControl.Text = "Seen"
                                                       grid.EndEdit()
                                                       Application.DoEvents()
                                                       ' The committed row is the one just above the new
                                                       ' row.
                                                       Dim row As Integer = grid.NewRowIndex - 1
                                                       For Each picked As String In {"seen.png", "seen.jpg"}
                                                           WhenFileDialogShown(Path.Combine(pictures, picked))
                                                           GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
                                                       Next
                                                       made = CStr(grid.Rows(row).Cells(1).Tag)
                                                       ' The names of the Seen.* files beside the image,
                                                       ' sorted. Only "Seen.jpg" is expected, so the JPEG
                                                       ' replaced the PNG.
                                                       Dim named As String = String.Join(",", Directory.GetFiles(Path.GetDirectoryName(made), "Seen.*").Select(Function(n) Path.GetFileName(n)).OrderBy(Function(n) n))
                                                       grid.CurrentCell = grid.Rows(row).Cells(0)
                                                       grid.BeginEdit(True)
                                                       ' The rename to "Se/en" is refused, and its message
                                                       ' is recorded as StatusImageBox.
                                                       grid.EditingControl.Text = "Se/en"
                                                       grid.EndEdit()
                                                       seen.Add("StatusImage=" & named & "|" & CStr(grid.Rows(row).Cells(0).Value) & "," & CType(grid.Rows(row).Cells(1).Value, Image).Width)
                                                   Catch ex As Exception
                                                       ' The exception is kept and thrown again once
                                                       ' ShowDialog has returned and the files are gone, so
                                                       ' Job records it as StatusImageError.
                                                       failed = ex
                                                   Finally
                                                       f.Close()
                                                   End Try
                                               End Sub)
                                     config.ShowDialog()
                                     If made IsNot Nothing Then
                                         ' Every Seen.* file goes, so the next start has no Seen
                                         ' status.
                                         For Each left As String In Directory.GetFiles(Path.GetDirectoryName(made), "Seen.*")
                                             File.Delete(left)
                                         Next
                                     End If
                                     If failed IsNot Nothing Then Throw failed
                                 End Sub)
        ' Boxes that come after the jobs are recorded as AfterBox, not under the last job.
        s_Job = "After"
    End Sub

    ' Opens Tools, Settings and shows each page, sets the marker-slot count, the tracking's max
    ' residual and post's V Join, closes it, and opens it again on each page: "<pages>,<pages
    ' again>,<marker slots>,<max residual>,<V Join>" shown.
    Public Shared Sub EngineSettingsJobs(main As coRTex.MainForm, seen As List(Of String))
        MessageBoxes(seen)
        Job(seen, "Settings", Sub()
                                  Dim pages As New List(Of Integer)
                                  ' The first opening sets the values and closes; the second only
                                  ' reads them back.
                                  For Each opening As Integer In {1, 2}
                                      main.SettingsToolStripMenuItem.PerformClick()
                                      Dim settings As Form = Application.OpenForms.OfType(Of coRTex.SettingsPopup)().First()
                                      Dim tabs As TabControl = CType(settings.Controls.Find("SettingsTabs", True)(0), TabControl)
                                      ' Every tab is selected once, with messages pumped after
                                      ' each, so every page has been shown.
                                      For i As Integer = 0 To tabs.TabCount - 1
                                          tabs.SelectedIndex = i
                                          Application.DoEvents()
                                      Next
                                      ' The page count at each opening, giving "9,9" in the
                                      ' result.
                                      pages.Add(tabs.TabCount)
                                      Dim slots As Control = settings.Controls.Find("MarkerSlotsTB", True)(0)
                                      Dim residual As Control = Find(settings, "TrackMaxResidualsText")
                                      Dim vJoin As CheckBox = CType(Find(settings, "ValidateJoinsOption"), CheckBox)
                                      If opening = 1 Then
                                          residual.Text = "7"
                                          ' Cleared first, so the click turns it on whatever the settings held.
                                          vJoin.Checked = False
                                          Press(vJoin)
                                          ' The count takes effect after a restart: the message saying so is
                                          ' not an error.
                                          s_Job = "SettingsRestart"
                                          slots.Text = "300"
                                          ' Pumped while s_Job is SettingsRestart, so the message
                                          ' about the restart is recorded as SettingsRestartBox
                                          ' and not as SettingsBox.
                                          Application.DoEvents()
                                          s_Job = "Settings"
                                          settings.Close()
                                      Else
                                          ' Read at the second opening, so these are the values
                                          ' the first opening left.
                                          seen.Add("Settings=" & String.Join(",", pages) & "," & slots.Text & "," & residual.Text & "," & vJoin.Checked)
                                          settings.Close()
                                      End If
                                  Next
                              End Sub)
        s_Job = "After"
    End Sub

    Public Shared Sub EngineSkeletonJob(main As coRTex.MainForm, seen As List(Of String))
        MessageBoxes(seen)
        Job(seen, "Orthotrak", Sub()
                                   main.ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton.PerformClick()
                                   Application.DoEvents()
                                   ' FirstOrDefault, since the form may not have opened; then
                                   ' False is recorded.
                                   Dim form As Form = Application.OpenForms.OfType(Of coRTex.CreateOrthotrakModelForm)().FirstOrDefault()
                                   seen.Add("Orthotrak=" & (form IsNot Nothing AndAlso form.Visible))
                                   If form IsNot Nothing Then form.Close()
                               End Sub)
        s_Job = "After"
    End Sub

    ' Devices tab (live mode), Add, then Encoder / Delsys: "<group node>/<device node>,<grid shows
    ' the device>". The engine's simulated gloves are plugged in before the tab is built; Gloves:
    ' "<type node>/<glove node>=<title of the calibration its Calibrate button opens>:<main window
    ' enabled once it is closed (the Shapehand one by its Done)>" for each.
    Public Shared Sub EngineDeviceJobs(main As coRTex.MainForm, seen As List(Of String))
        Environment.SetEnvironmentVariable("CORTEX_STANDIN_GLOVES", "1")
        MessageBoxes(seen)
        Live(main, seen)
        ' The panel's parent is a tab control reached by late binding. The tab whose
        ' AttachedControl is the devices panel is selected.
        Dim tabs As Object = main.ctlDevicesPanel.Parent
        For Each tab As Object In tabs.Tabs
            If tab.AttachedControl Is main.ctlDevicesPanel Then tabs.SelectedTab = tab
        Next
        Application.DoEvents()
        ' Pairs each job's name with the name of the non-public property that holds its menu item.
        For Each add In {New With {.Job = "AddEncoder", .Item = "btnAddEncoder"}, New With {.Job = "AddDelsys", .Item = "btnAddDelsys"}}
            Job(seen, add.Job, Sub()
                                   Dim item As Object = GetType(coRTex.DevicesControl).GetProperty(add.Item, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main.ctlDevicesPanel)
                                   ' OnClick is protected, so it is invoked by reflection with
                                   ' empty event arguments.
                                   item.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, {EventArgs.Empty})
                                   Application.DoEvents()
                                   Dim node As TreeNode = main.ctlDevicesPanel.DevicesTree.GetSelectedNode()
                                   Dim grid As PropertyGrid = CType(main.ctlDevicesPanel.DevicesTree.Controls.Find("Grid", True)(0), PropertyGrid)
                                   ' For example "Encoders/[Encoder] Encoder 1,True". The flag is
                                   ' True only when the grid shows the selected node's Tag and
                                   ' that Tag is a GenericDevice; with no node selected, the text
                                   ' part is empty.
                                   seen.Add(add.Job & "=" & If(node Is Nothing, "", node.Parent.Text & "/" & node.Text) & "," & (node IsNot Nothing AndAlso grid.SelectedObject Is node.Tag AndAlso TypeOf node.Tag Is coRTex.GenericDevice))
                               End Sub)
        Next
        Job(seen, "Gloves", Sub()
                                Dim gloves As New List(Of String)
                                ' The type nodes under the tree's fifth top-level node, each
                                ' holding its gloves.
                                For Each typeNode As TreeNode In main.ctlDevicesPanel.DevicesTree.Controls.Find("Tree", True).OfType(Of TreeView)().First().Nodes(4).Nodes
                                    For Each glove As TreeNode In typeNode.Nodes
                                        glove.TreeView.SelectedNode = glove
                                        Application.DoEvents()
                                        Dim dialog As Form = Nothing
                                        ' Registered for each glove before Calibrate is pressed.
                                        ' It takes the first modal form, presses Done when the
                                        ' form has one and otherwise closes it.
                                        WhenShown(Function(f) f.Modal, Sub(f)
                                                                           dialog = f
                                                                           Dim done As Control() = f.Controls.Find("ButtonDone", True)
                                                                           If done.Length > 0 Then Press(done(0)) Else f.Close()
                                                                       End Sub)
                                        Press(main.ctlDevicesPanel.DevicesTree.Controls.Find("btnCalibrate", True)(0))
                                        ' The dialog's title and whether the main window is
                                        ' enabled, both read after the dialog is dealt with.
                                        gloves.Add(typeNode.Text & "/" & glove.Text & "=" & dialog.Text & ":" & main.Enabled)
                                        ' A main window left disabled would not take File, Exit at the end of the steps.
                                        main.Enabled = True
                                        ' Mono makes the dialog the owner of the question's message box and never disposes
                                        ' the box; finalized at exit, after the dialog's fonts, it lays the dialog out and
                                        ' crashes. Disposing the dialog lets the box go.
                                        dialog.Dispose()
                                    Next
                                Next
                                ' Joined with commas in tree order, Cybergloves before ShapeHand
                                ' Gloves.
                                seen.Add("Gloves=" & String.Join(",", gloves))
                            End Sub)
        s_Job = "After"
    End Sub

End Class
