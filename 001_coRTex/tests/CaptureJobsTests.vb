''' <summary>
''' Post-processing jobs on capture files in one start. The jobs that need a loaded capture come
''' before the unnamed one is saved, so they answer with the program's own "no capture" checks.
''' </summary>
Public Class CaptureJobsStart
    Public Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "jobs_caps")
    Public ReadOnly Seen As Dictionary(Of String, String)

    Public Sub New()
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "a.cap"), "")
        Seen = JobStarts.StartKeepingSettings("Watchdog,Post,PackageCapture,TrimCapture,ExportsFolderKept,SaveCapture,MergeCaptures,ReplaceTracks,PackageIntoItsFolder")
    End Sub
End Class

Public Class CaptureJobsTests
    Implements IClassFixture(Of CaptureJobsStart)

    Private ReadOnly m_Seen As Dictionary(Of String, String)

    Public Sub New(start As CaptureJobsStart)
        m_Seen = start.Seen
        DriverSteps.AssertRanClean(m_Seen)
    End Sub

    <Fact>
    Public Sub SavingAnUnnamedCaptureAsksForItsNameThenItsSetupAndMovesToItsFolder()
        Assert.Equal("Save Capture As...|Save Setup|" & CaptureJobsStart.Folder, m_Seen("SaveCapture"))
    End Sub

    <Fact>
    Public Sub PackagingWithNoCaptureLoadedIsRefused()
        Assert.Equal("No capture loaded to package.", m_Seen("PackageCapture"))
    End Sub

    <Fact>
    Public Sub TrimmingWithNoCaptureLoadedIsRefused()
        Assert.Equal("No capture is loaded to trim.", m_Seen("TrimCapture"))
    End Sub

    <Fact>
    Public Sub ExportOptionsClosedWithOKKeepTheExportsFolderChoice()
        Assert.Equal("True", m_Seen("ExportsFolderKept"))
    End Sub

    <Fact>
    Public Sub ACaptureIsAddedToTheMergeListOnce()
        Assert.Equal("a.cap", m_Seen("MergeCaptures"))
        Assert.Equal("This capture is already in the merge list", m_Seen("MergeTwice"))
    End Sub

    <Fact>
    Public Sub PackagingIntoAFolderLeavesAGraphsFileAlreadyThereAsItWas()
        Assert.Equal("Norms = " & Path.Combine(CaptureJobsStart.Folder, "knee.norm"), m_Seen("PackageIntoItsFolder"))
    End Sub

    <Fact>
    Public Sub ReplacingTracksWarnsThenAsksForTheCapture()
        Assert.Equal("This will unload all non-tracks data.", m_Seen("ReplaceTracks"))
        Assert.Equal("Load Capture", m_Seen("ReplaceTracksFrom"))
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub SaveCapture(main As coRTex.MainForm, seen As List(Of String))
        Dim titles As String = ""
        WhenFileDialogShown(Path.Combine(CaptureJobsStart.Folder, "walk.cap"), Sub(f)
                                                                                    titles = f.Text
                                                                                    WhenFileDialogShown(Path.Combine(CaptureJobsStart.Folder, "walk.cal"), Sub(g) titles &= "|" & g.Text)
                                                                                End Sub)
        Click(main, "mnuSaveCapture")
        seen.Add("SaveCapture=" & titles & "|" & Environment.CurrentDirectory)
    End Sub

    Public Shared Sub PackageCapture(main As coRTex.MainForm, seen As List(Of String))
        WhenMessageShown(seen, "PackageCapture")
        Click(main, "mnuPackageCapture")
    End Sub

    Public Shared Sub TrimCapture(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "mnuTrimCaptureWithOptions")
        WhenMessageShown(seen, "TrimCapture")
        Press(Find(Shown(Of coRTex.ExportOptionsForm)(), "ExportTrimmedCapture_Button"))
    End Sub

    ' Export options with the exports folder chosen, as the saved settings give it at start: the
    ' options opened and closed with OK keep that choice.
    Public Shared Sub ExportsFolderKept(main As coRTex.MainForm, seen As List(Of String))
        coRTex.ExportOptionsForm.m_Options.bUseExportDir = True
        Click(main, "mnuTrimCaptureWithOptions")
        Press(Find(Shown(Of coRTex.ExportOptionsForm)(), "OKButton"))
        seen.Add("ExportsFolderKept=" & coRTex.ExportOptionsForm.m_Options.bUseExportDir)
        coRTex.ExportOptionsForm.m_Options.bUseExportDir = False
    End Sub

    Public Shared Sub MergeCaptures(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "mnuMergeCaptures")
        Dim merger As Form = Shown(Of coRTex.CaptureMerger)()
        WhenCaptureChosen(Path.Combine(CaptureJobsStart.Folder, "a.cap"))
        Press(Find(merger, "m_btnAddCapture"))
        seen.Add("MergeCaptures=" & String.Join(",", CType(Find(merger, "m_CapturesToMerge"), TabControl).TabPages.Cast(Of TabPage).Select(Function(p) p.Text)))
        WhenCaptureChosen(Path.Combine(CaptureJobsStart.Folder, "a.cap"))
        WhenMessageShown(seen, "MergeTwice")
        Press(Find(merger, "m_btnAddCapture"))
        merger.Hide()
    End Sub

    Public Shared Sub ReplaceTracks(main As coRTex.MainForm, seen As List(Of String))
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(box)
                      seen.Add("ReplaceTracks=" & MessageText(box))
                      FindButton(box, "OK").PerformClick()
                  End Sub)
        WhenShown(Function(f) f.Controls.OfType(Of coRTex.LoadCaptureEx)().Any(),
                  Sub(host)
                      seen.Add("ReplaceTracksFrom=" & host.Text)
                      WhenShown(Function(f) f.Modal AndAlso f.Controls.OfType(Of ComboBox)().Any(), Sub(f) f.Close())
                  End Sub)
        Click(main, "mnuReplaceTracks")
    End Sub

    ' A capture loaded from a folder that holds a graphs file of the user's, then Package Capture
    ' as a folder with the Graphs support files, into the folder the folder dialog offers (the
    ' capture's): the graphs file's line after. The dialog takes the Graphs tick at its next
    ' opening, so the choice it would read then is set.
    Public Shared Sub PackageIntoItsFolder(main As coRTex.MainForm, seen As List(Of String))
        Dim folder As String = Path.Combine(CaptureJobsStart.Folder, "pack")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "walk.cap"), "test" & vbLf)
        Dim graphs As String = Path.Combine(folder, "own.graphs")
        File.WriteAllText(graphs, "Norms = " & Path.Combine(CaptureJobsStart.Folder, "knee.norm") & vbLf)
        WhenCaptureChosen(Path.Combine(folder, "walk.cap"))
        Click(main, "mnuLoadCapture")
        WhenShown(Function(f) TypeOf f Is coRTex.PackageCaptureDialog,
                  Sub(dialog)
                      CType(Find(dialog, "rbFolder"), RadioButton).Checked = True
                      Press(Find(dialog, "GraphsOption"))
                      CType(dialog, coRTex.PackageCaptureDialog).bSupportFilesSelected = True
                      Press(Find(dialog, "btnOk"))
                      WhenShown(Function(f) f.Modal AndAlso f.Controls.OfType(Of TreeView)().Any(), Sub(f) FindButton(f, "OK").PerformClick())
                  End Sub)
        Click(main, "mnuPackageCapture")
        seen.Add("PackageIntoItsFolder=" & File.ReadAllText(graphs).Trim())
    End Sub

    ' Answers the next capture dialog (a file dialog in a window with the capture's options) with
    ' fileName, then presses its Open button.
    Friend Shared Sub WhenCaptureChosen(fileName As String)
        WhenFileDialogShown(fileName)
        WhenShown(Function(f) f.Controls.OfType(Of coRTex.LoadCaptureEx)().Any(Function(c) c.FileDlgFileName = fileName),
                  Sub(host) FindButton(host, "Open").PerformClick())
    End Sub

    ' The button with text inside parent.
    Friend Shared Function FindButton(parent As Control, text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then Return c
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

End Class
