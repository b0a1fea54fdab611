''' <summary>
''' The post-processing, view and graph-page jobs and the Solutions menu, all in one start of the
''' program (the Solutions item in live mode, the rest after the switch to post mode): each test
''' reads what one job showed.
''' </summary>
Public Class PostJobsTests
    Implements IClassFixture(Of PostJobsStart)

    ''' <summary>
    ''' All tests in the class read this one dictionary, filled by a single program start that the
    ''' fixture makes.
    ''' </summary>
    Private ReadOnly seen As Dictionary(Of String, String)

    Public Sub New(start As PostJobsStart)
        seen = start.Seen
        ' Each test fails at once if the start recorded an error, with the error text as the
        ' message.
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
    End Sub

    <Fact>
    Public Sub ASolutionStandsBehindItsLicence()
        Assert.StartsWith("This feature requires a license: GaitTrak", seen("Gait"))
    End Sub

    <Fact>
    Public Sub PlayForwardShowsPlayingAndAgainStops()
        ' The first press shows image 1 (playing), the second returns it to 0, and the backward
        ' button stays at 0.
        Assert.Equal("1,0,0", seen("Play"))
    End Sub

    <Fact>
    Public Sub TrackEditsCheckTheSelectionAndOpenTheIdentifyPopup()
        Assert.Equal("You must select two markers to exchange.", seen("Exchange"))
        Assert.Equal("Marker ID", seen("MarkerID"))
    End Sub

    <Fact>
    Public Sub AnalyseTemplateShowsItsReport()
        Assert.Equal("Analyze Template", seen("AnalyzeTemplate"))
    End Sub

    <Fact>
    Public Sub ComposerSaveStandsBehindItsLicence()
        Assert.StartsWith("Save disabled in unlicensed version.", seen("ComposerSave"))
    End Sub

    <Fact>
    Public Sub ComposerKeepsItsSlidesWhenTheFilePickedIsNoPresentation()
        Assert.Equal("The selected file is not a valid Motion Composer presentation.", seen("ComposerLoad"))
        ' One slide was made before the bad load, so a count of "1" means the failed load kept it.
        Assert.Equal("1", seen("ComposerSlides"))
    End Sub

    <Fact>
    Public Sub ViewOptionsOpenThe3DPopupToggleTheXyzFlagAndCheckTheGridSize()
        Assert.Equal("3D", seen("ThreeD"))
        AssertToggled(seen("AutoScale"))
        Assert.Equal("Invalid Value. Enter an integer in the range [1,100].", seen("GridSize"))
    End Sub

    <Fact>
    Public Sub GraphPagesOpenTheirEditors()
        Assert.Equal("Analog", seen("AnalogPage"))
        Assert.Equal("Shift Channels", seen("ShiftChannels"))
        Assert.Equal("ADD Graphs Editor", seen("AsyncPage"))
    End Sub

    <Fact>
    Public Sub UserGraphsPrintAsksForAPrinterAndDrawCyclesTogglesItsFlag()
        Assert.Equal("Print", seen("Print"))
        AssertToggled(seen("DrawCycles"))
    End Sub

    ' The flag changed and now matches the item's check mark.
    Private Shared Sub AssertToggled(states As String)
        ' For example, "False,True,True" passes: the flag moved from False to True and the check
        ' mark is True.
        Dim flag As String() = states.Split(","c)
        Assert.NotEqual(flag(0), flag(1))
        Assert.Equal(flag(2), flag(1))
    End Sub

End Class

Public Class PostJobsStart
    ''' <summary>
    ''' xUnit builds one fixture per test class, so StartTests.Start runs the "PostJobs" steps only
    ''' once.
    ''' </summary>
    Public ReadOnly Seen As Dictionary(Of String, String) = StartTests.Start("PostJobs")
End Class

''' <summary>
''' The Solutions' subject files: what is typed is saved and read back field by field, commas in
''' the text included.
''' </summary>
Public Class SolutionSubjectFilesTests

    <Fact>
    Public Sub SubjectFilesKeepTextWithCommas()
        Dim seen = StartTests.Start("SubjectFiles")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        ' Fields are joined with "|", so commas inside a field show up intact in the expected
        ' text.
        Assert.Equal("Doe, Jane|flat feet, left|24.5|25", seen("GaitSubject"))
        For Each trak As String In {"GolfTrakControl", "JumpTrakControl", "PitchTrakControl", "LiftTrakControl"}
            Assert.Equal("Doe, Jane|A,7|180|ok, rested", seen(trak))
        Next
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Saves each Solution's subject file into a new folder and reads it back.
    Public Shared Sub SubjectFiles(main As coRTex.MainForm, seen As List(Of String))
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' The write and read methods and the text boxes are non-public, so they are reached by
        ' reflection with these flags.
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Using gait As New coRTex.GaitControl(coRTex.GaitControl.eGaitType.Walking)
            Dim file As String = Path.Combine(folder, "Gait_subject.dat")
            Dim study As New coRTex.GaitStudyOverview With {.PatientName = "Doe, Jane", .PatientNumber = "7", .Technician = "Lee",
                                                            .Diagnosis = "flat feet, left", .PatientLtFootLen = 24.5, .PatientRtFootLen = 25}
            GetType(coRTex.GaitControl).GetMethod("WriteStudyOverviewToFile", flags).Invoke(gait, {file, study})
            ' The result is read from args(1) after Invoke rather than from a separate variable;
            ' this also covers a ByRef parameter, which Invoke writes back into the array.
            Dim args As Object() = {file, New coRTex.GaitStudyOverview}
            GetType(coRTex.GaitControl).GetMethod("ReadStudyOverviewFromFile", flags).Invoke(gait, args)
            Dim back As coRTex.GaitStudyOverview = CType(args(1), coRTex.GaitStudyOverview)
            seen.Add("GaitSubject=" & String.Join("|", back.PatientName, back.Diagnosis, back.PatientLtFootLen, back.PatientRtFootLen))
        End Using
        For Each trak As UserControl In {New coRTex.GolfTrakControl(), New coRTex.JumpTrakControl(), New coRTex.PitchTrakControl(), New coRTex.LiftTrakControl()}
            ' Looks up a control by name as a non-public instance property of the control being
            ' tested.
            Dim box = Function(name As String) CType(trak.GetType().GetProperty(name, flags).GetValue(trak), coRTex.MyTextEdit)
            box("txtName").SetText("Doe, Jane")
            box("txtID").SetText("A,7")
            box("txtHeight").SetText("180")
            ' Weight is written but is neither cleared nor compared below.
            box("txtWeight").SetText("80")
            box("txtNotes").SetText("ok, rested")
            Dim file As String = Path.Combine(folder, trak.GetType().Name & "_subject.dat")
            trak.GetType().GetMethod("WriteStudyOverviewFromUIToFile", flags).Invoke(trak, {file, False})
            ' The checked boxes are emptied before the read, so any text they show afterwards must
            ' have come from the file.
            For Each name As String In {"txtName", "txtID", "txtHeight", "txtNotes"}
                box(name).SetText("")
            Next
            trak.GetType().GetMethod("ReadStudyOverviewFromFileIntoUI", flags).Invoke(trak, {file})
            seen.Add(trak.GetType().Name & "=" & String.Join("|", box("txtName").Text, box("txtID").Text, box("txtHeight").Text, box("txtNotes").Text))
            trak.Dispose()
        Next
        ' Deleting the folder recursively removes every subject file written above.
        Directory.Delete(folder, True)
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub PostJobs(main As coRTex.MainForm, seen As List(Of String))
        ' The watcher is armed before the click, because the click shows a modal box and returns
        ' only after it closes.
        WhenMessageShown(seen, "Gait")
        main.GaitToolStripMenuItem.PerformClick()
        ' Everything after this runs in post mode; only the Gait item above runs in live mode.
        ClickModeSwitch(main, "btnPostMode")

        Dim board As coRTex.PostProcessDashBoard = main.ctlPostProcessDashBoard
        ' Labels have no PerformClick, so a left-button press is simulated by invoking the
        ' protected OnMouseDown.
        Dim press = Sub(label As Label) GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(label, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        press(board.lbl_PlayForward)
        ' The image index is captured between the two presses to record the playing state.
        Dim playing As Integer = board.lbl_PlayForward.ImageIndex
        press(board.lbl_PlayForward)
        seen.Add("Play=" & playing & "," & board.lbl_PlayForward.ImageIndex & "," & board.lbl_PlayBackward.ImageIndex)

        WhenMessageShown(seen, "Exchange")
        main.ToolStripMenuItem_PostEdit_Exchange.PerformClick()
        Opens(main.ToolStripMenuItem_PostEdit_MarkerID, seen, "MarkerID")
        Opens(main.mnuAnalyzeTemplate, seen, "AnalyzeTemplate")

        Opens(main.ToolStripMenuItem_PostEdit_Show, seen, "ThreeD")
        seen.Add("AutoScale=" & Toggles(main.ToolStripMenuItem_XYZ_AutoScale, "AutoScale", coRTex.GlobalScope.TYPE_XYZ_GRAPHS))
        WhenMessageShown(seen, "GridSize")
        ' Non-numeric text, followed by an Enter key-up on the inner TextBox, makes the box check
        ' its value and show the range message.
        main.GridSizeToolStripTextBox.Text = "abc"
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.GridSizeToolStripTextBox.TextBox, {New KeyEventArgs(Keys.Enter)})

        Opens(main.EditPageToolStripMenuItem, seen, "AnalogPage")
        Opens(main.ShiftChannelsToolStripMenuItem, seen, "ShiftChannels")
        Opens(Item(main, "mnuADDGraphsEditPage"), seen, "AsyncPage")

        ' The print dialog is recognised by its type name; its title is recorded and it is closed
        ' without printing.
        WhenShown(Function(f) f.GetType().Name = "DialogForm",
                  Sub(box)
                      seen.Add("Print=" & box.Text)
                      box.Close()
                  End Sub)
        main.mnuUserGraphs_Print.PerformClick()
        seen.Add("DrawCycles=" & Toggles(main.mnuUserGraphs_DrawCycles, "DrawCycles", coRTex.GlobalScope.TYPE_PRESENTATION_GRAPHS))

        ' Supplies a file name for the Save As dialog; the unlicensed message that follows is what
        ' gets recorded.
        WhenFileDialogShown(Path.Combine(Path.GetTempPath(), "jobs_talk"))
        WhenMessageShown(seen, "ComposerSave")
        Item(main.ctlMotionComposer, "SaveAsButton").PerformClick()

        ' A slide made, then a file that is no presentation loaded: the message, and the slides
        ' the presentation still holds.
        main.MakeSlideToolStripMenuItem.PerformClick()
        Dim notAPresentation As String = Path.Combine(Path.GetTempPath(), "jobs_notapresentation.xml")
        ' An empty file is written so that the load has a file to open that holds no presentation.
        File.WriteAllText(notAPresentation, "")
        WhenMessageShown(seen, "ComposerLoad")
        main.ctlMotionComposer.LoadProject(notAPresentation)
        seen.Add("ComposerSlides=" & main.ctlMotionComposer.GetNumSlides())
        File.Delete(notAPresentation)
    End Sub

    ' Clicks a view option's item and gives back "flag before,flag after,item checked" (the layout
    ' keeps the flag from one start to the next).
    Private Shared Function Toggles(item As ToolStripMenuItem, flag As String, viewType As Integer) As String
        ' The flag is read from a copy of the current layout both before and after the click, so
        ' the result reflects what the layout stores rather than the menu item alone.
        Dim before As Object = coRTex.GlobalScope.m_LayoutManager.CloneCurrentLayout().GetFlagForViewType(flag, viewType)
        item.PerformClick()
        ' For example, "False,True,True" means the flag was off, is now on, and the item is
        ' checked.
        Return before & "," & coRTex.GlobalScope.m_LayoutManager.CloneCurrentLayout().GetFlagForViewType(flag, viewType) & "," & item.Checked
    End Function

End Class
