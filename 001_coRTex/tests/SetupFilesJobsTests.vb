''' <summary>
''' Jobs on setup, calibration, analog-setup, profile and capture-list files, in one start of the
''' program; each test reads what one step saw.
''' </summary>
Public Class SetupFilesJobsStart
    Public ReadOnly Seen As Dictionary(Of String, String) = JobStarts.StartKeepingSettings("Watchdog,SaveSystemSetup,LoadCalibration,LoadAnalogSetup,CreateProfile,SaveCaptureList")
End Class

Friend Module JobStarts

    ' Starts the program with steps (and with session as its session file), then puts the session and
    ' settings files back, so that the next start begins as before (folder, mode, profile, option).
    Friend Function StartKeepingSettings(steps As String, Optional session As String = Nothing) As Dictionary(Of String, String)
        Dim system As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FenvoLin/Cortex9/UserFiles/System")
        Dim kept As String() = {Path.Combine(system, "SessionInfo.txt"), Path.Combine(system, "Cortex.xml")}
        Dim contents = kept.Select(Function(f) If(File.Exists(f), File.ReadAllBytes(f), Nothing)).ToList()
        Directory.CreateDirectory(system)
        If session IsNot Nothing Then File.WriteAllText(kept(0), session)
        Try
            Return StartTests.Start(steps)
        Finally
            For i As Integer = 0 To kept.Length - 1
                If contents(i) Is Nothing Then File.Delete(kept(i)) Else File.WriteAllBytes(kept(i), contents(i))
            Next
        End Try
    End Function

End Module

Public Class SetupFilesJobsTests
    Implements IClassFixture(Of SetupFilesJobsStart)

    Private ReadOnly m_Seen As Dictionary(Of String, String)

    Public Sub New(start As SetupFilesJobsStart)
        m_Seen = start.Seen
        DriverSteps.AssertRanClean(m_Seen)
    End Sub

    <Fact>
    Public Sub SaveSystemSetupReportsItOnTheStatusBar()
        Assert.Equal("Saved System Setup", m_Seen("SaveSystemSetup"))
    End Sub

    <Fact>
    Public Sub LoadCalibrationAsksForACalibrationFile()
        Assert.Equal("Load Camera Setup|Calibration Files|*.prj;*.cal", m_Seen("LoadCalibration"))
    End Sub

    <Fact>
    Public Sub LoadingAnAnalogSetupFallsBackToRawFilesAndReplacingItIsReported()
        Assert.Equal("Load Analog Setup|Disconnected from Cameras|Replaced Loaded Analog Setup", m_Seen("LoadAnalogSetup"))
    End Sub

    <Fact>
    Public Sub ANewProfileIsListedMadeCurrentAndWritten()
        Assert.Equal("JobsProfile|Current Profile: JobsProfile|colors.xml,hotkeys.xml,layout.xml,livetoolstrip.xml,pptoolstrip.xml", m_Seen("CreateProfile"))
    End Sub

    <Fact>
    Public Sub ACaptureAddedToTheCaptureListIsSavedInTheListFile()
        Assert.Contains("<Capture><Name>Walk</Name>", m_Seen("SaveCaptureList"))
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub SaveSystemSetup(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "mnuSaveSystemSetup")
        seen.Add("SaveSystemSetup=" & Status(main))
    End Sub

    Public Shared Sub LoadCalibration(main As coRTex.MainForm, seen As List(Of String))
        Dim shown As String = ""
        WhenShown(Function(f) f.Modal, Sub(f)
                                           shown = f.Text & "|" & main.DialogOpen.Filter
                                           f.Close()
                                       End Sub)
        main.ToolStripMenuItem_File_LoadCalibration.PerformClick()
        seen.Add("LoadCalibration=" & shown)
    End Sub

    Public Shared Sub LoadAnalogSetup(main As coRTex.MainForm, seen As List(Of String))
        Dim file As String = Path.Combine(Path.GetTempPath(), "jobs_analog.prj")
        IO.File.WriteAllText(file, "")
        Dim title As String = ""
        WhenFileDialogShown(file, Sub(f) title = f.Text)
        main.ToolStripMenuItem_File_LoadAnalogSetup.PerformClick()
        Dim loaded As String = Status(main)
        main.mnuTools_ReplaceLoadedAnalogSetup.PerformClick()
        seen.Add("LoadAnalogSetup=" & title & "|" & loaded & "|" & Status(main))
    End Sub

    Public Shared Sub CreateProfile(main As coRTex.MainForm, seen As List(Of String))
        main.ProfileManagerToolStripMenuItem.PerformClick()
        Dim manager As coRTex.ProfileManager = Shown(Of coRTex.ProfileManager)()
        Dim dir As String = manager.GetProfileDir() & "/JobsProfile"
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        WhenShown(Function(f) TypeOf f Is coRTex.ProfileNameDialog, Sub(f)
                                                                        Find(f, "NameInput").Text = "JobsProfile"
                                                                        Press(Find(f, "OK_Button"))
                                                                    End Sub)
        Press(Find(manager, "CreateButton"))
        Dim list As ListView = Find(manager, "ProfileList")
        seen.Add("CreateProfile=" & String.Join(",", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).Where(Function(t) t = "JobsProfile")) & "|" & Find(manager, "CurrentLabel").Text & "|" &
                 String.Join(",", Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f)))
        manager.Close()
    End Sub

    Public Shared Sub SaveCaptureList(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "CaptureListManagerToolStripMenuItem")
        Dim manager As coRTex.CaptureListManager = Shown(Of coRTex.CaptureListManager)()
        Find(manager, "CaptureNameInput").Text = "Walk"
        Press(Find(manager, "AddCaptureButton"))
        Dim file As String = Path.Combine(Path.GetTempPath(), "jobs_list.clist")
        IO.File.Delete(file)
        WhenFileDialogShown(file)
        Click(manager, "SaveCaptureListAsButton")
        seen.Add("SaveCaptureList=" & String.Join("", IO.File.ReadAllLines(file).Select(Function(l) l.Trim())))
        manager.Close()
    End Sub

    ' Closes a modal window left open over thirty seconds (a dialog no step answers, as when a job
    ' breaks) and notes it, so that the start ends at once instead of at its time-out.
    Public Shared Sub Watchdog(main As coRTex.MainForm, seen As List(Of String))
        Dim since As New Dictionary(Of Form, Date)
        Dim dog As New Timer With {.Interval = 1000}
        AddHandler dog.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Visible AndAlso o.Modal).ToList()
                                     If Not since.ContainsKey(f) Then since(f) = Date.Now
                                     If (Date.Now - since(f)).TotalSeconds < 30 Then Continue For
                                     seen.Add("Stuck" & seen.Count & "=" & f.Text)
                                     f.Close()
                                 Next
                             End Sub
        dog.Start()
    End Sub

    ' Fails with what went wrong when a step threw or left a dialog open.
    Friend Shared Sub AssertRanClean(seen As Dictionary(Of String, String))
        Dim wrong As String = String.Join(" ", seen.Where(Function(kv) kv.Key = "Error" OrElse kv.Key.StartsWith("Stuck")).Select(Function(kv) kv.Key & "=" & kv.Value))
        Assert.True(wrong = "", wrong)
    End Sub

    ' Clicks the menu item, tool-strip button or control that owner keeps under name (the forms keep
    ' some of them private).
    Friend Shared Sub Click(owner As Control, name As String)
        Dim item As Object = owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(owner)
        If TypeOf item Is ToolStripItem Then DirectCast(item, ToolStripItem).PerformClick() Else Press(item)
    End Sub

    ' The newest shown form of type T.
    Friend Shared Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    ' The status bar's message, after its number and time.
    Friend Shared Function Status(main As coRTex.MainForm) As String
        Return main.status_MSG.Text.Substring(main.status_MSG.Text.IndexOf(" - ") + 3)
    End Function

    ' Answers the next file dialog with fileName, as the user types it and presses Open or Save;
    ' seenForm (if given) sees the dialog first.
    Friend Shared Sub WhenFileDialogShown(fileName As String, Optional seenForm As Action(Of Form) = Nothing)
        WhenShown(Function(f) f.Modal AndAlso f.Controls.OfType(Of ComboBox)().Any(),
                  Sub(f)
                      If seenForm IsNot Nothing Then seenForm(f)
                      f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                      f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                  End Sub)
    End Sub

End Class
