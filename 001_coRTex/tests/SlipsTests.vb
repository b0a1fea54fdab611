''' <summary>
''' Slips seen on runs of File, New Session and File, Load Capture, each through the program as
''' it starts.
''' </summary>
Public Class SlipsTests

    Private Shared ReadOnly SessionInfoFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FenvoLin/Cortex9/UserFiles/System/SessionInfo.txt")
    Private Shared ReadOnly s_Seen As New Lazy(Of Dictionary(Of String, String))(AddressOf StartOnce)

    ' One start for the three tests. A first start (no session file) opens the New Session
    ' dialog by itself, and without settings it starts in the data folder; the session file this
    ' start writes names the folders made here, which are removed after it.
    Private Shared Function StartOnce() As Dictionary(Of String, String)
        For Each f As String In {SessionInfoFile, StartTests.SettingsFile, StartTests.BackupFile}
            File.Delete(f)
        Next
        Dim seen = StartTests.Start("NewSessionSlips,LoadCaptureSlips")
        Directory.Delete(seen("SessionParent"), True)
        Directory.Delete(seen("CaptureFolder"), True)
        File.Delete(SessionInfoFile)
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Return seen
    End Function

    <Fact>
    Public Sub NewSessionOpensEnabledAndItsOkGoesOnToCloseTheCapture()
        ' Started in the data folder, the dialog offers it as the parent, not the root above it.
        Assert.Equal("/Data,/Data", s_Seen.Value("StartParent"))
        ' The dialog the start opened was cancelled; File, New Session opens it again enabled.
        Assert.Equal("True,True", s_Seen.Value("NewSessionEnabled"))
        ' An empty name is refused: the parent folder itself exists.
        Assert.Equal("Directory already exists.", s_Seen.Value("EmptyName"))
        ' A good OK: the session folder made and the working folder; the menu goes on to close
        ' the capture, and the main window is usable again.
        Assert.Equal("True,True,True,True", s_Seen.Value("NewSession"))
    End Sub

    <Fact>
    Public Sub NewSessionJoinsTheParentSlashAndAName()
        ' "/" and "tmp" make "/tmp", which exists.
        Assert.Equal("Directory already exists.", s_Seen.Value("RootParent"))
    End Sub

    <Fact>
    Public Sub LoadCaptureMakesTheCaptureFolderTheWorkingFolder()
        ' The capture's folder becomes the working folder, first in the directory list.
        Assert.Equal("True,True", s_Seen.Value("LoadCapture"))
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Cancels the New Session dialog the start opened, then File, New Session: OK with an empty
    ' name, with the parent "/" and the name "tmp", and with a new name in a folder of its own.
    Public Shared Sub NewSessionSlips(main As coRTex.MainForm, seen As List(Of String))
        Dim atStart As coRTex.NewSession_Popup = Application.OpenForms.OfType(Of coRTex.NewSession_Popup)().FirstOrDefault(Function(f) f.Visible)
        seen.Add("StartParent=" & CurDir() & "," & atStart?.ParentDirectory.Input)
        If atStart IsNot Nothing Then atStart.Cancel_Button.PerformClick()
        Dim parent As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(parent)
        Dim closes As Integer = 0
        coRTex.Events.CaptureChangedSubscribe(Sub() closes += 1)
        WhenShown(Function(f) TypeOf f Is coRTex.NewSession_Popup,
                  Sub(f)
                      Dim dialog As coRTex.NewSession_Popup = CType(f, coRTex.NewSession_Popup)
                      seen.Add("NewSessionEnabled=" & (atStart IsNot Nothing) & "," & dialog.OK_Button.Enabled)
                      dialog.ParentDirectory.Input = parent
                      dialog.NewDirectoryName.Input = ""
                      WhenMessageShown(seen, "EmptyName")
                      dialog.OK_Button.PerformClick()
                      dialog.ParentDirectory.Input = "/"
                      dialog.NewDirectoryName.Input = "tmp"
                      WhenMessageShown(seen, "RootParent")
                      Try
                          dialog.OK_Button.PerformClick()
                      Catch ex As Exception
                          seen.Add("RootParentError=" & ex.Message)
                      End Try
                      dialog.ParentDirectory.Input = parent
                      dialog.NewDirectoryName.Input = "S1"
                      dialog.OK_Button.PerformClick()
                  End Sub)
        main.mnuNewSession.PerformClick()
        Dim session As String = Path.Combine(parent, "S1")
        seen.Add("NewSession=" & Directory.Exists(session) & "," & (CurDir() = session) & "," & (closes > 0) & "," & main.Enabled)
        seen.Add("SessionParent=" & parent)
    End Sub

    ' File, Load Capture of a .cap in a folder of its own, chosen in the file dialog.
    Public Shared Sub LoadCaptureSlips(main As coRTex.MainForm, seen As List(Of String))
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "walk.cap"), "test" & vbLf)
        WhenCaptureChosen(Path.Combine(folder, "walk.cap"))
        main.mnuLoadCapture.PerformClick()
        seen.Add("LoadCapture=" & (CurDir() = folder) & "," & (main.DirHistory(0) = folder))
        seen.Add("CaptureFolder=" & folder)
    End Sub

End Class
