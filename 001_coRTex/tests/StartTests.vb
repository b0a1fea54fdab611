''' <summary>
''' Drives a started coRTex.exe from inside. The tests copy this assembly into the program's
''' Plugins folder; the program makes this panel while it starts, and when COR_START_RESULT names a
''' file, the panel waits for the main window, does the steps COR_START_STEPS lists, writes what it
''' saw to that file (one "key=value" a line) and closes the program through File, Exit.
''' </summary>
Public Class StartDriverPanel
    Inherits cPanel
    Implements IPanel

    Private WithEvents m_Timer As Timer
    Private m_Lines As New List(Of String)
    Private m_Shown As Boolean

    Public Sub New()
        If Environment.GetEnvironmentVariable("COR_START_RESULT") Is Nothing Then Return
        m_Lines.Add("SplashShown=" & (coRTex.My.MyProject.Application.SplashScreen IsNot Nothing AndAlso coRTex.My.MyProject.Application.SplashScreen.Visible))
        ' The panel is made while the main window loads: its Shown is hooked now, so that a Shown
        ' that fires before the first tick is not missed.
        AddHandler coRTex.My.MyProject.Forms.MainForm.Shown, Sub() m_Shown = True
        m_Timer = New Timer With {.Interval = 500}
        m_Timer.Start()
        ' A start that closes the program before the steps run (a command-line job) gets what was
        ' seen up to then.
        AddHandler Application.ApplicationExit, Sub() If m_Timer.Enabled Then File.WriteAllLines(Environment.GetEnvironmentVariable("COR_START_RESULT"), m_Lines)
    End Sub

    Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        ' The timer also ticks inside the message loops of the start: the steps begin only once the
        ' main window has been shown. A message box that stops the start is written down, so that a
        ' start that does not close says what it showed.
        If Not m_Shown Then
            Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
            If box IsNot Nothing Then File.WriteAllLines(Environment.GetEnvironmentVariable("COR_START_RESULT"), m_Lines.Concat({"StartMessage=" & DriverSteps.MessageText(box)}))
            Return
        End If
        Dim main As coRTex.MainForm = coRTex.My.MyProject.Forms.MainForm
        m_Timer.Stop()
        Try
            m_Lines.Add("MainShown=True")
            m_Lines.Add("SplashClosed=" & (coRTex.My.MyProject.Application.SplashScreen Is Nothing))
            m_Lines.Add("StartMode=" & coRTex.GlobalScope.g_ProgramMode)
            For Each stepName As String In Environment.GetEnvironmentVariable("COR_START_STEPS").Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                ' Written before each step too, so that a start that hangs shows where.
                File.WriteAllLines(Environment.GetEnvironmentVariable("COR_START_RESULT"), m_Lines.Concat({"Step=" & stepName}))
                GetType(DriverSteps).GetMethod(stepName).Invoke(Nothing, {main, m_Lines})
            Next
        Catch ex As Exception
            m_Lines.Add("Error=" & ex.ToString().Replace(vbLf, " "))
        End Try
        File.WriteAllLines(Environment.GetEnvironmentVariable("COR_START_RESULT"), m_Lines)
        main.ToolStripMenuItem_File_Exit.PerformClick()
    End Sub

End Class

''' <summary>
''' Starts coRTex.exe as the README says, with StartDriverPanel in its Plugins folder, and reads
''' back what the panel saw and the settings file the program keeps.
''' </summary>
Public Class StartTests

    Private Shared ReadOnly ExeDir As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly SystemDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FenvoLin/Cortex9/UserFiles/System")
    Friend Shared ReadOnly SettingsFile As String = Path.Combine(SystemDir, "Cortex.xml")
    Friend Shared ReadOnly BackupFile As String = SettingsFile & ".bak"

    ' Runs the program once with the driver doing steps (names of DriverSteps methods) and the
    ' command-line arguments given; returns what the driver wrote.
    Friend Shared Function Start(ByVal steps As String, Optional ByVal arguments As String = "") As Dictionary(Of String, String)
        Dim plugins As String = Path.Combine(ExeDir, "Plugins")
        Directory.CreateDirectory(plugins)
        File.Copy(GetType(StartDriverPanel).Assembly.Location, Path.Combine(plugins, "StartDriver.dll"), True)
        ' A first start announces each user folder it creates with a message box; these tests start
        ' the program on a machine where it has made them already.
        For Each folder As String In {"Temp", "SkyFiles/CopyPerProject", "SkyFiles/SkyDocs/SkyFunctions"}
            Directory.CreateDirectory(Path.Combine(SystemDir, "..", folder))
        Next
        ' Mono's file dialog falls back to the desktop folder when the last folder it showed is gone
        ' (a test's temporary folder), and stops with a message box where there is none.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Dim result As String = Path.GetTempFileName()
        File.Delete(result)
        Try
            Dim info As New ProcessStartInfo("mono", """" & Path.Combine(ExeDir, "coRTex.exe") & """ " & arguments) With {.UseShellExecute = False, .WorkingDirectory = ExeDir, .RedirectStandardError = True}
            info.EnvironmentVariables("MONO_IOMAP") = "all"
            info.EnvironmentVariables("COR_START_RESULT") = result
            info.EnvironmentVariables("COR_START_STEPS") = steps
            Using p As Process = Process.Start(info)
                Dim errors = p.StandardError.ReadToEndAsync()
                If Not p.WaitForExit(120000) Then
                    p.Kill()
                    Throw New TimeoutException("coRTex.exe did not close; seen: " & If(File.Exists(result), String.Join(" ", File.ReadAllLines(result)), "nothing"))
                End If
                Assert.True(p.ExitCode = 0, errors.Result)
            End Using
            Assert.True(File.Exists(result), "the driver panel wrote nothing")
            Return File.ReadAllLines(result).ToDictionary(Function(l) l.Substring(0, l.IndexOf("="c)), Function(l) l.Substring(l.IndexOf("="c) + 1))
        Finally
            Directory.Delete(plugins, True)
            File.Delete(result)
        End Try
    End Function

    <Fact>
    Public Sub StartShowsTheMainWindowAndTheModeSwitchChangesTheLayoutBothWays()
        Dim seen = Start("Post,Live,Retarget")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Assert.Equal("True", seen("SplashShown"))
        Assert.Equal("True", seen("MainShown"))
        Assert.Equal("True", seen("SplashClosed"))
        ' Post mode: post dashboard and frame selection shown, live dashboard hidden; and back.
        Assert.Equal("2,False,True,True", seen("PostMode"))
        Assert.Equal("1,True,False,False", seen("LiveMode"))
        ' The retarget item opens the retarget dialog; unlicensed, its create button stays disabled.
        Assert.Equal("True,False", seen("Retarget"))
    End Sub

    <Fact>
    Public Sub SettingsWrittenOnExitAreReadOnTheNextStart()
        Start("Post")
        Assert.Contains("SelectedProgramMode", File.ReadAllText(SettingsFile))
        Assert.Equal("2", Start("")("StartMode"))
        Start("Live")
        Assert.Equal("1", Start("")("StartMode"))
    End Sub

    <Fact>
    Public Sub ADamagedSettingsFileFallsBackToTheBackupThenToDefaults()
        Start("Post")
        ' The next start copies the good file over the backup before reading it.
        Start("")
        File.WriteAllText(SettingsFile, "<Cor")
        Assert.Equal("2", Start("")("StartMode"))

        File.Delete(SettingsFile)
        File.Delete(BackupFile)
        ' No settings at all: the program starts in live mode.
        Assert.Equal("1", Start("")("StartMode"))
    End Sub

End Class

''' <summary>
''' The steps the driver panel can take in the started program: each is a Public Shared Sub(main, seen)
''' that acts as the user does and adds what it saw to seen, one "key=value" an entry. Each test file
''' adds its own steps to this class.
''' </summary>
Partial Friend Class DriverSteps

    Public Shared Sub Post(main As coRTex.MainForm, seen As List(Of String))
        ClickModeSwitch(main, "btnPostMode")
        seen.Add("PostMode=" & ModeLayout(main))
    End Sub

    Public Shared Sub Live(main As coRTex.MainForm, seen As List(Of String))
        ClickModeSwitch(main, "btnLiveMode")
        seen.Add("LiveMode=" & ModeLayout(main))
    End Sub

    Public Shared Sub Retarget(main As coRTex.MainForm, seen As List(Of String))
        main.mnuCreateIKendoRetargetSkeleton.PerformClick()
        Dim popup As Form = Application.OpenForms.OfType(Of coRTex.RetargetPopup)().FirstOrDefault()
        seen.Add("Retarget=" & (popup IsNot Nothing AndAlso popup.Visible) & "," & popup.Controls.Find("Retarget_CreateFromMODFile_Btn", True)(0).Enabled)
        If popup IsNot Nothing Then popup.Close()
    End Sub

    Private Shared Function ModeLayout(main As coRTex.MainForm) As String
        Return coRTex.GlobalScope.g_ProgramMode & "," & main.ctlLiveModeDashBoard.Visible & "," & main.ctlPostProcessDashBoard.Visible & "," & main.ctlSelectFrames.Visible
    End Function

    ' Clicks one of the two buttons of the Live/Post switch, as the user does.
    Private Shared Sub ClickModeSwitch(main As coRTex.MainForm, buttonName As String)
        Press(Find(main.m_ProgramModeSwitch, buttonName))
    End Sub

    ' The control named name inside parent.
    Friend Shared Function Find(parent As Control, name As String) As Control
        Return parent.Controls.Find(name, True)(0)
    End Function

    ' Clicks a button or any other control as the user does (a check box changes its check first).
    Friend Shared Sub Press(target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

    ' Runs act on the newest shown form that matches, as soon as it shows: for a modal dialog or a
    ' message box that the next action opens (act must close it, or the step never returns).
    Friend Shared Sub WhenShown(match As Func(Of Form, Boolean), act As Action(Of Form))
        Dim poll As New Timer With {.Interval = 200}
        AddHandler poll.Tick, Sub()
                                  Dim shown As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso match(f))
                                  If shown Is Nothing Then Return
                                  poll.Stop()
                                  poll.Dispose()
                                  act(shown)
                              End Sub
        poll.Start()
    End Sub

    ' Records the text of the next message box under key and closes it.
    Friend Shared Sub WhenMessageShown(seen As List(Of String), key As String)
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(box)
                      seen.Add(key & "=" & MessageText(box))
                      box.Close()
                  End Sub)
    End Sub

    ' A message box's text on one line (Mono's message box form keeps it in a private field).
    Friend Shared Function MessageText(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)).Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

End Class
