''' <summary>
''' Calibration and hardware-tool jobs in one start: continuous, kite-ceiling and reference-video
''' calibration, eye-tracker calibration, glove configuration export and force-plate configuration.
''' </summary>
Public Class CalibrationJobsStart
    ''' <summary>
    ''' One start runs every listed step in that order. Each step adds "key=value" entries, and each
    ''' test below reads the value recorded under its own key, such as ContinuousCalibration or
    ''' ForcePlatesKept.
    ''' </summary>
    Public ReadOnly Seen As Dictionary(Of String, String) = JobStarts.StartKeepingSettings("Watchdog,ContinuousCalibration,KiteCeiling,ReferenceVideoCalibration,EyeTrackerCalibration,ExportGloveConfig,ForcePlates")
End Class

Public Class CalibrationJobsTests
    Implements IClassFixture(Of CalibrationJobsStart)

    Private ReadOnly m_Seen As Dictionary(Of String, String)

    Public Sub New(start As CalibrationJobsStart)
        m_Seen = start.Seen
        ' Runs in each test's constructor, so a failure of the shared start shows in every test of
        ' the class, whatever that test's own key holds.
        DriverSteps.AssertRanClean(m_Seen)
    End Sub

    <Fact>
    Public Sub ContinuousCalibrationShowsTheStateTheEngineTakesNotTheOneAskedFor()
        ' The step presses the checkbox once, yet "False" is expected. The box shows the state the
        ' engine takes, not the click.
        Assert.Equal("False", m_Seen("ContinuousCalibration"))
    End Sub

    <Fact>
    Public Sub KiteCeilingCalibrationRefusesACountThatIsNoNumber()
        Assert.Equal("Invalid input: four", m_Seen("KiteCeiling"))
    End Sub

    <Fact>
    Public Sub ReferenceVideoCalibrationOpensTheStationaryWizard()
        Assert.Equal("Stationary Reference Video Calibration", m_Seen("ReferenceVideoCalibration"))
    End Sub

    <Fact>
    Public Sub EyeTrackerCalibrationAsksForAMarkerSetFirst()
        Assert.Equal("Select a MarkerSet from the MarkerSet drop down.", m_Seen("EyeTrackerCalibration"))
    End Sub

    <Fact>
    Public Sub GloveConfigExportTakesTheChosenFile()
        ' The expected value is the file name the dialog's text box holds after its folder button,
        ' followed by "|False" because the dialog is no longer visible after Export.
        Assert.Equal(Path.Combine(Path.GetTempPath(), "jobs_glove.gcf") & "|False", m_Seen("ExportGloveConfig"))
    End Sub

    <Fact>
    Public Sub AddedForcePlatesAreListedAsAddedAndKeptThroughOkAndReopening()
        ' Two rows after two presses of Add, and the first row's first cell reads "(+)".
        Assert.Equal("2|(+)", m_Seen("ForcePlates"))
        ' After OK and reopening: still two rows, widths 400 and 500 with serials SN-1 and SN-2,
        ' and the threshold box ticked with 25.
        Assert.Equal("2|400 SN-1,500 SN-2|True,25", m_Seen("ForcePlatesKept"))
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub ContinuousCalibration(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "DynamicCalibrationToolStripMenuItem")
        Dim popup As coRTex.ContinuousCalibration_Popup = Shown(Of coRTex.ContinuousCalibration_Popup)()
        Press(Find(popup, "Enabled_CheckBox"))
        ' The checkbox is read after Press, so it holds whatever the popup left there once it
        ' handled the click.
        seen.Add("ContinuousCalibration=" & CType(Find(popup, "Enabled_CheckBox"), CheckBox).Checked)
        popup.Hide()
    End Sub

    Public Shared Sub KiteCeiling(main As coRTex.MainForm, seen As List(Of String))
        ' The count box asks again after the message; the second time it is cancelled.
        WhenShown(Function(f) f.Modal AndAlso FindOfType(f, GetType(TextBox)) IsNot Nothing,
                  Sub(box)
                      FindOfType(box, GetType(TextBox)).Text = "four"
                      WhenMessageShown(seen, "KiteCeiling")
                      ' Registered inside the first handler and before OK, and "f IsNot box" keeps
                      ' it from matching the first box, so only the box that asks again is closed.
                      WhenShown(Function(f) f.Modal AndAlso f IsNot box AndAlso FindOfType(f, GetType(TextBox)) IsNot Nothing, Sub(again) again.Close())
                      ' OK with "four" brings up the message that WhenMessageShown records under
                      ' KiteCeiling.
                      box.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                  End Sub)
        Click(main, "CyclopsCeilingCalToolStripMenuItem")
    End Sub

    Public Shared Sub ReferenceVideoCalibration(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "ColorVideoCalibrationToolStripMenuItem")
        Dim wizard As Form = Shown(Of coRTex.CamTrackCal_Wizard)()
        seen.Add("ReferenceVideoCalibration=" & wizard.Text)
        wizard.Hide()
    End Sub

    Public Shared Sub EyeTrackerCalibration(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "TobiiCalibrationToolStripMenuItem")
        Dim dialog As Form = Shown(Of coRTex.EyeTrackerCalibrationDialog)()
        ' Registered before Start is pressed, so the message about the missing marker set is
        ' recorded.
        WhenMessageShown(seen, "EyeTrackerCalibration")
        Press(Find(dialog, "btnStartFinish"))
        dialog.Hide()
    End Sub

    Public Shared Sub ExportGloveConfig(main As coRTex.MainForm, seen As List(Of String))
        ' The handler is registered before the menu click, and all work on the dialog happens
        ' inside it.
        WhenShown(Function(f) TypeOf f Is coRTex.ExportGloveConfig,
                  Sub(dialog)
                      ' Answers the file dialog that the folder button opens, with jobs_glove.gcf
                      ' in the temp folder.
                      WhenFileDialogShown(Path.Combine(Path.GetTempPath(), "jobs_glove.gcf"))
                      Press(Find(dialog, "ButtonSelectDir"))
                      Dim chosen As String = Find(dialog, "TextBoxFilename").Text
                      Press(Find(dialog, "ButtonExport"))
                      ' Visible is read after Export, and the test expects False there.
                      seen.Add("ExportGloveConfig=" & chosen & "|" & dialog.Visible)
                  End Sub)
        Click(main, "ToolStripMenuItemExportGloveConfig")
    End Sub

    ''' <summary>
    ''' Bound to glibc's libc.so.6, so ForcePlates needs a glibc runtime.
    ''' </summary>
    Private Declare Function mallopt Lib "libc.so.6" (param As Integer, value As Integer) As Integer

    ' Force Plate Configuration: two plates added, then each edited through its own row, 400 wide
    ' with serial SN-1 and 500 with SN-2, and the force threshold used at 25; OK, and opened again,
    ' each plate's editor opened from its row.
    Public Shared Sub ForcePlates(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "ForcePlateConfigurationToolStripMenuItem")
        Dim popup As Form = Shown(Of coRTex.ForcePlateConfigPopup)()
        ' Each press of Add makes one row, so two presses give the two rows counted below.
        Press(Find(popup, "m_AddButton"))
        Press(Find(popup, "m_AddButton"))
        Dim grid As DataGridView = Find(popup, "m_PlateGrid")
        seen.Add("ForcePlates=" & grid.Rows.Count & "|" & CStr(grid.Rows(0).Cells(0).Value))
        ' Each row is clicked in its type cell, as the user does, and its plate edited.
        For Each row As DataGridViewRow In grid.Rows
            ' Column 2 is the type cell. The press lands 2 pixels inside its top-left corner, in
            ' grid client coordinates.
            Dim cell As Rectangle = grid.GetCellDisplayRectangle(2, row.Index, False)
            For Each handler As String In {"OnMouseDown", "OnMouseUp"}
                ' OnMouseDown and OnMouseUp are protected members of Control, reached by
                ' reflection with NonPublic. The grid then handles a real press and release
                ' instead of a raised event.
                GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)})
            Next
            ' Row 0 gets width 400 and serial SN-1; row 1 gets 500 and SN-2.
            Find(Shown(Of coRTex.ForcePlateEditor)(), "m_WidthInput").Text = CStr(400 + 100 * row.Index)
            Find(Shown(Of coRTex.ForcePlateEditor)(), "m_SerialNumberInput").Text = "SN-" & (row.Index + 1)
        Next
        Press(Find(popup, "m_cbUseThreshold"))
        Dim threshold As Object = Find(popup, "m_txtForceThreshold")
        ' threshold is typed Object, so Input is bound late at run time.
        threshold.Input = "25"
        ' While OK sends the plates, the C heap hands out memory filled with "#" (glibc's M_PERTURB,
        ' -6, fills it with the value's complement), as reused memory holds old bytes.
        mallopt(-6, &HDC)
        Press(Find(popup, "m_OKButton"))
        ' Set back to 0 straight after OK, so only memory handed out while OK runs is filled.
        mallopt(-6, 0)

        Click(main, "ForcePlateConfigurationToolStripMenuItem")
        popup = Shown(Of coRTex.ForcePlateConfigPopup)()
        grid = Find(popup, "m_PlateGrid")
        Dim widths As New List(Of String)
        For Each row As DataGridViewRow In grid.Rows
            ' A content click on column 3 of each row opens that plate's editor after reopening.
            ' Its fields show what was kept, for example "400 SN-1".
            GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(3, row.Index)})
            widths.Add(Find(Shown(Of coRTex.ForcePlateEditor)(), "m_WidthInput").Text & " " & Find(Shown(Of coRTex.ForcePlateEditor)(), "m_SerialNumberInput").Text)
        Next
        threshold = Find(popup, "m_txtForceThreshold")
        seen.Add("ForcePlatesKept=" & grid.Rows.Count & "|" & String.Join(",", widths) & "|" & CType(Find(popup, "m_cbUseThreshold"), CheckBox).Checked & "," & threshold.Input)
        ' The forms the popup owns (the plate editors) are hidden before the popup itself. ToList
        ' takes a copy first, because hiding changes the open forms being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Owner Is popup).ToList()
            f.Hide()
        Next
        popup.Hide()
    End Sub

    ' The first control of type kind inside parent, or Nothing.
    Friend Shared Function FindOfType(parent As Control, kind As Type) As Control
        ' Depth-first: each child is tested before its own children, so a match in an earlier
        ' branch wins over one in a later sibling.
        For Each c As Control In parent.Controls
            If kind.IsInstanceOfType(c) Then Return c
            Dim inner As Control = FindOfType(c, kind)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

End Class
