''' <summary>
''' Live-mode jobs in one start: the startup option the splash takes from the session file, camera
''' connection, recording settings and the calibration wizard.
''' </summary>
Public Class LiveJobsStart
    ''' <summary>
    ''' Each line the steps add, such as "ConnectCameras=False,True,False", is looked up here by the
    ''' text before its first "=".
    ''' </summary>
    Public ReadOnly Seen As Dictionary(Of String, String)
    Public ReadOnly LiveDir As String = Path.Combine(Path.GetTempPath(), "jobs_live")

    Public Sub New()
        ' The session file names the last live session's folder and "Resume live session" as the
        ' option.
        Directory.CreateDirectory(LiveDir)
        ' xUnit builds this fixture once for the class, so every test below reads the results of
        ' one program start.
        Seen = JobStarts.StartKeepingSettings("Watchdog,ConnectCameras,RecordingSettings,CalibrationWizard", "LastStartupOption=ResumeLiveSession" & vbLf & "LiveModeDirectory=" & LiveDir & vbLf)
    End Sub
End Class

Public Class LiveJobsTests
    Implements IClassFixture(Of LiveJobsStart)

    Private ReadOnly m_Start As LiveJobsStart

    Public Sub New(start As LiveJobsStart)
        m_Start = start
        ' Each test first checks the shared start through AssertRanClean before it reads any
        ' value.
        DriverSteps.AssertRanClean(start.Seen)
    End Sub

    <Fact>
    Public Sub TheStartResumesTheLastLiveSessionInItsFolder()
        Assert.Equal("1", m_Start.Seen("StartMode"))
        ' StartFolder is the current directory at the time ConnectCameras runs, so it equals
        ' LiveDir only if resuming the session moved there.
        Assert.Equal(m_Start.LiveDir, m_Start.Seen("StartFolder"))
    End Sub

    <Fact>
    Public Sub ConnectingWithNoCamerasKeepsRawFilesAsTheSourceAndRunDisabled()
        Assert.Equal("False,True,False", m_Start.Seen("ConnectCameras"))
    End Sub

    <Fact>
    Public Sub ThePostTriggerFrameLimitIsRaisedToItsMinimum()
        Assert.Equal("256", m_Start.Seen("RecordingSettings"))
    End Sub

    <Fact>
    Public Sub TheCalibrationWizardGoesFromTheVariationChoiceToItsFirstPage()
        Assert.Equal("False|CalWiz_WandStart", m_Start.Seen("CalibrationWizard"))
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub ConnectCameras(main As coRTex.MainForm, seen As List(Of String))
        seen.Add("StartFolder=" & Environment.CurrentDirectory)
        Dim board As coRTex.LiveModeDashBoard = main.ctlLiveModeDashBoard
        Press(board.VidSourceCamerasOption)
        ' Gives three flags, for example "False,True,False": the Cameras option is unchecked even
        ' after its press, Raw Files stays checked and Run stays disabled.
        seen.Add("ConnectCameras=" & board.VidSourceCamerasOption.Checked & "," & board.VidSourceRawFilesOption.Checked & "," & board.RunButton.Enabled)
    End Sub

    Public Shared Sub RecordingSettings(main As coRTex.MainForm, seen As List(Of String))
        Press(main.ctlLiveModeDashBoard.SettingsButton)
        Dim settings As coRTex.RecordingSettingsForm = Shown(Of coRTex.RecordingSettingsForm)()
        ' Writes 100 and then reads the box back; the test expects 256, so the form must raise the
        ' value when it is set.
        Find(settings, "PostTrigger_MaxFrames_TB").Text = "100"
        seen.Add("RecordingSettings=" & Find(settings, "PostTrigger_MaxFrames_TB").Text)
        settings.Close()
    End Sub

    Public Shared Sub CalibrationWizard(main As coRTex.MainForm, seen As List(Of String))
        Press(main.ctlLiveModeDashBoard.Button3)
        Dim wizard As coRTex.CalWiz = Shown(Of coRTex.CalWiz)()
        Dim nextButton As Control = Find(wizard, "Btn_Next")
        ' Taken before any variation is chosen; the test expects Next to be disabled at that
        ' point.
        Dim before As Boolean = nextButton.Enabled
        Press(Find(wizard, "RB_Update"))
        Press(nextButton)
        ' The type name of PagePanel's first child shows which wizard page Next opened.
        seen.Add("CalibrationWizard=" & before & "|" & Find(wizard, "PagePanel").Controls(0).GetType().Name)
        wizard.Hide()
    End Sub

End Class
