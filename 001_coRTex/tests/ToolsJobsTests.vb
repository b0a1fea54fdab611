''' <summary>
''' The Tools and Help menus' jobs, all in one start of the program: each test reads what one job
''' showed.
''' </summary>
Public Class ToolsJobsTests
    Implements IClassFixture(Of ToolsJobsStart)

    ''' <summary>
    ''' Filled once by the class fixture and shared by every test here: the key=value lines the
    ''' driver wrote in a single start.
    ''' </summary>
    Private ReadOnly seen As Dictionary(Of String, String)

    Public Sub New(start As ToolsJobsStart)
        seen = start.Seen
        ' Runs before each test, so every test fails with the driver's exception text when any
        ' step threw, not with a missing key.
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
    End Sub

    <Fact>
    Public Sub MassModelEditorOpensUnlicensed()
        Assert.Equal("Mass Model Editor (Unlicensed)", seen("MassModel"))
    End Sub

    <Fact>
    Public Sub EventDefinerOpensUnlicensedAndEventEditorShowsTheGraphs()
        Assert.Equal("Event Def (Unlicensed For Live Mode)", seen("EventDefiner"))
        Assert.Equal("Event Graphs", seen("EventEditor"))
    End Sub

    <Fact>
    Public Sub LoadEventDefinitionsAsksForASetupFile()
        Assert.Equal("Load Event Definitions|Setup Files|*.cal", seen("LoadEventDefinitions"))
    End Sub

    <Fact>
    Public Sub TimeLinesOpens()
        Assert.Equal("Time Lines", seen("TimeLines"))
    End Sub

    <Fact>
    Public Sub DarkModeRecoloursHotKeysOpenAndANewSoundIsListed()
        Assert.Equal("Colors|True|True", seen("Colors"))
        Assert.Equal("Custom hot keys and tips.", seen("HotKeys"))
        Assert.Equal("Sound Manager", seen("Sounds"))
        Assert.Equal("False,True", seen("SoundListed"))
    End Sub

    <Fact>
    Public Sub ASoundsPitchSetWithTheSliderIsTheOneSaved()
        Assert.Equal("1.25", seen("SoundPitchSaved"))
    End Sub

    <Fact>
    Public Sub StatusBarHistoryShowsTheLogAndRenderDelayOpens()
        ' The window title, then the log text: a name containing StatusBarLog_, an entry "(1)"
        ' followed by a time of digits and colons, and later the word Ready.
        Assert.Matches("^Status Bar Log\|.*StatusBarLog_.*\(1\) [0-9:]+ - .*Ready", seen("StatusBarLog"))
        Assert.Equal("Live Mode 3D Render Delay", seen("RenderDelay"))
    End Sub

    <Fact>
    Public Sub LicencesListEveryProductNotLicensed()
        ' The grid's row count, then the first row's first two cells, as the step joins them.
        Assert.Equal("10|Cortex 9|Expired", seen("Licenses"))
    End Sub

    <Fact>
    Public Sub HelpShowsMouseHelpPanelHelpAboutAndBugReporter()
        Assert.Equal("Mouse Controls", seen("MouseHelp"))
        Assert.StartsWith("Panel help for ", seen("PanelHelp"))
        Assert.Equal("About Cortex", seen("About"))
        Assert.Equal("Bug Reporter", seen("BugReport"))
    End Sub

    <Fact>
    Public Sub ClosingAModalDialogGivesTheMainWindowBack()
        Assert.Equal("True", seen("MainEnabledAfterAbout"))
    End Sub

    <Fact>
    Public Sub CaptureStatusConfigRefusesANameThatDiffersOnlyInCase()
        Assert.Equal("A status with this name already exists", seen("StatusRefused"))
        ' Only one status equals "Checked" ignoring case, so the lower-case second entry was not
        ' added.
        Assert.Equal("1", seen("StatusNamed"))
    End Sub

End Class

''' <summary>
''' xUnit makes one instance of this fixture for the test class, so the program starts once and
''' ToolsJobs then StatusNames run in that order in the same process.
''' </summary>
Public Class ToolsJobsStart
    Public ReadOnly Seen As Dictionary(Of String, String) = StartTests.Start("ToolsJobs,StatusNames")
End Class

Partial Friend Class DriverSteps

    Public Shared Sub ToolsJobs(main As coRTex.MainForm, seen As List(Of String))
        ' Live mode is set before any menu is opened; the expected event definer title names live
        ' mode.
        ClickModeSwitch(main, "btnLiveMode")
        Opens(main.ToolStripMenuItem_Tools_MassModelEditor, seen, "MassModel")
        Opens(Item(main, "mnuEventDefiner"), seen, "EventDefiner")
        Opens(main.mnuEventEditor, seen, "EventEditor")
        ' Armed before the click: the dialog is modal, so PerformClick returns only after the
        ' watcher has recorded and closed it.
        WhenFileDialogShown(seen, "LoadEventDefinitions")
        main.LoadEventDefinitionsToolStripMenuItem.PerformClick()
        Opens(main.ToolStripMenuItem_Tools_TimeLines, seen, "TimeLines")
        ' The dark-mode box recolours the main window, and back (the program keeps the choice).
        Dim colours As coRTex.ColorsForm = CType(Opens(main.ToolStripMenuItem_Tools_Colors, Nothing, Nothing), coRTex.ColorsForm)
        ' shades(0) is the colour before any press; two presses turn dark mode on and off, so
        ' shades(1) must differ and shades(2) must match shades(0).
        Dim shades As New List(Of Color) From {main.BackColor}
        For i As Integer = 1 To 2
            Press(colours.CheckBoxDarkMode)
            shades.Add(main.BackColor)
        Next
        seen.Add("Colors=" & colours.Text & "|" & (shades(1) <> shades(0)) & "|" & (shades(2) = shades(0)))
        colours.Close()
        Opens(main.ToolStripMenuItem_Tools_HotKeys, seen, "HotKeys")
        ' With no key, Opens leaves the window open and returns it for the steps below.
        Dim sounds As coRTex.SoundManager = CType(Opens(main.ToolStripMenuItem_Tools_SoundManager, Nothing, Nothing), coRTex.SoundManager)
        seen.Add("Sounds=" & sounds.Text)
        ' A new sound from a wave file, named in the box the program asks with, joins the list (the
        ' program keeps its sounds between starts: the new one is deleted again).
        Dim listed As Func(Of Boolean) = Function() sounds.ComboBox1.Items.Contains("Beep")
        ' Expected False; a Beep left over from an earlier start would make it True.
        Dim before As Boolean = listed()
        Dim wav As String = Path.Combine(Path.GetTempPath(), "jobs_beep.wav")
        File.WriteAllText(wav, "")
        ' Two watchers wait here: the file dialog, matched by its form type, is given the wave
        ' path, and the naming box, matched by its title, gets "Beep" and its accept button;
        ' neither can claim the other's form.
        WhenFileDialogShown(wav)
        WhenShown(Function(f) f.Text = "Create a new sound",
                  Sub(box)
                      box.Controls.OfType(Of TextBox)().First().Text = "Beep"
                      CType(box.AcceptButton, Button).PerformClick()
                  End Sub)
        ' Blocks inside the two modal boxes until both watchers have closed them; only then is the
        ' list read again.
        sounds.btnAdd.PerformClick()
        seen.Add("SoundListed=" & before & "," & listed())
        ' Its pitch, set with the slider (2500 is a gain of 1.25), is what the settings keep for it.
        sounds.TrackBarPitch.Value = 2500
        ' The sound manager's state is written as the settings would hold it, through BeginWrite,
        ' WriteState and EndWrite in that order, into a temporary file read back below.
        Dim saved As String = Path.Combine(Path.GetTempPath(), "jobs_sounds.xml")
        Dim writer As New coRTex.ConfigFileWriter()
        writer.BeginWrite(saved, "Settings", False)
        sounds.WriteState(writer)
        writer.EndWrite()
        Dim doc As New System.Xml.XmlDocument()
        doc.Load(saved)
        ' Finds any element whose Name child is Beep and reads its Pitch; the invariant culture
        ' makes the result print as 1.25 with a dot whatever the machine's culture.
        seen.Add("SoundPitchSaved=" & Single.Parse(doc.SelectSingleNode("//*[Name='Beep']/Pitch").InnerText).ToString(Globalization.CultureInfo.InvariantCulture))
        File.Delete(saved)
        sounds.btnDelete.PerformClick()
        sounds.Close()
        File.Delete(wav)
        ' Item reaches a menu item the main window keeps non-public, by reflection.
        Dim log As Form = Opens(Item(main, "ToolStripMenuItemViewStatusBarHistory"), Nothing, Nothing)
        seen.Add("StatusBarLog=" & log.Text & "|" & CType(log, coRTex.StatusBarLogPopup).RichTextBox1.Text.Replace(vbLf, " "))
        log.Close()
        Opens(main.CamTrakRenderingDelayToolStripMenuItem, seen, "RenderDelay")
        Dim licences As DataGridView = CType(Opens(main.mnuLicenses, Nothing, Nothing), coRTex.LicenseInfoForm).DataGridView1
        ' DataGridView.Item takes the column first, so these are columns 0 and 1 of row 0.
        seen.Add("Licenses=" & licences.RowCount & "|" & CStr(licences.Item(0, 0).Value) & "|" & CStr(licences.Item(1, 0).Value))
        licences.FindForm().Close()
        Opens(main.ToolStripMenuItem_Help_Mouse, seen, "MouseHelp")
        Opens(main.ToolStripMenuItem_Tools_PanelHelp, seen, "PanelHelp")
        ' About is modal: the watcher presses OK, and only then does the click below return, so
        ' main.Enabled is read after the dialog has closed.
        WhenShown(Function(f) TypeOf f Is coRTex.frmAbout, Sub(f)
                                                               seen.Add("About=" & f.Text)
                                                               CType(f, coRTex.frmAbout).cmdOK.PerformClick()
                                                           End Sub)
        main.ToolStripMenuItem_Help_AboutMACFS.PerformClick()
        seen.Add("MainEnabledAfterAbout=" & main.Enabled)
        WhenShown(Function(f) TypeOf f Is coRTex.BugReporter, Sub(f)
                                                                  seen.Add("BugReport=" & f.Text)
                                                                  f.Close()
                                                              End Sub)
        main.mnuReportABug.PerformClick()
    End Sub

    ' Capture Status Config, opened as the status editor's Edit button opens it: "Checked", then
    ' "checked", typed into the grid's new row.
    Public Shared Sub StatusNames(main As coRTex.MainForm, seen As List(Of String))
        ' The form's default instance; the ShowDialog call below blocks while the watcher types
        ' into its grid.
        Dim config As coRTex.CaptureStatusConfig = coRTex.My.MyProject.Forms.CaptureStatusConfig
        Dim grid As DataGridView = config.Controls.OfType(Of DataGridView)().First()
        WhenShown(Function(f) f Is config, Sub(f)
                                               For Each name As String In {"Checked", "checked"}
                                                   ' The last row is the grid's new row; making it
                                                   ' current and calling BeginEdit(True) opens its
                                                   ' first cell for typing, and EndEdit commits the
                                                   ' name.
                                                   grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
                                                   grid.BeginEdit(True)
                                                   grid.EditingControl.Text = name
                                                   grid.EndEdit()
                                                   ' The check of a new row waits until the grid has made it a real row.
                                                   Application.DoEvents()
                                               Next
                                               f.Close()
                                           End Sub)
        ' Armed before ShowDialog so that the refusal box raised while the names are typed is
        ' recorded and closed, letting the typing loop go on.
        WhenMessageShown(seen, "StatusRefused")
        config.ShowDialog()
        ' Counts statuses equal to "Checked" in any case; 1 means the second name was refused.
        seen.Add("StatusNamed=" & Enumerable.Range(0, config.GetStatusCount()).Count(Function(i) String.Equals(config.GetStatusText(i), "Checked", StringComparison.OrdinalIgnoreCase)))
    End Sub

    ' Clicks item and returns the window it opened, first adding key=its title to seen and closing
    ' it when a key is given.
    Friend Shared Function Opens(item As ToolStripItem, seen As List(Of String), key As String) As Form
        ' The visible forms before the click; the newest visible form not among them is taken as
        ' the opened window, so a modal window, closed before PerformClick returns, yields
        ' Nothing.
        Dim before As Form() = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToArray()
        item.PerformClick()
        Dim opened As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
        If key IsNot Nothing Then
            ' "(none)" is recorded when no new visible window appeared.
            seen.Add(key & "=" & If(opened Is Nothing, "(none)", opened.Text))
            If opened IsNot Nothing Then opened.Close()
        End If
        Return opened
    End Function

    ' A menu item or tool button its window or control keeps private.
    Friend Shared Function Item(owner As Object, name As String) As ToolStripItem
        ' Looks up a non-public instance property by name and casts its value to a menu item.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner), ToolStripItem)
    End Function

    ' Records the next file dialog as key=title|filter and cancels it.
    Friend Shared Sub WhenFileDialogShown(seen As List(Of String), key As String)
        ' Matched by the form's type name; the file dialog object itself is read from the form's
        ' non-public owner field.
        WhenShown(Function(f) f.GetType().Name = "DialogForm",
                  Sub(box)
                      Dim dialog As FileDialog = CType(box.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box), FileDialog)
                      seen.Add(key & "=" & dialog.Title & "|" & dialog.Filter)
                      ' Closing the form cancels the dialog, so the menu click that opened it
                      ' returns.
                      box.Close()
                  End Sub)
    End Sub

End Class
