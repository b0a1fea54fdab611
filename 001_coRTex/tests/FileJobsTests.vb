''' <summary>
''' The File menu's exports, imports and skeleton files with no capture loaded, all in one start of
''' the program: each test reads the dialog a job asked with, or the message of its own check.
''' </summary>
Public Class FileJobsTests
    Implements IClassFixture(Of FileJobsStart)

    ''' <summary>
    ''' One run's recorded values by key, shared by every test here because xUnit makes a single
    ''' FileJobsStart for the class.
    ''' </summary>
    Private ReadOnly seen As Dictionary(Of String, String)

    Public Sub New(start As FileJobsStart)
        seen = start.Seen
        ' An "Error" entry from that run fails every test, with its text as the message.
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
    End Sub

    <Fact>
    Public Sub C3DExportNeedsACaptureAndImportAsksForAC3DFile()
        Assert.Equal("No capture loaded", seen("ExportC3D"))
        Assert.Equal("Import C3D File|C3D Files|*.c3d", seen("ImportC3D"))
    End Sub

    <Fact>
    Public Sub C3DImportMakesTheCaptureFolderBesideTheFile()
        Assert.Equal("True", seen("ImportC3DFolder"))
    End Sub

    <Fact>
    Public Sub ForcesSimmAndAnalogExportsAskWhereToWrite()
        Assert.Equal("Export Forces File|Forces Files (*.forces)|*.forces", seen("ExportForces"))
        Assert.Equal("Export SIMM Motion File|SIMM Motion Files|*.mot", seen("ExportSIMM"))
        Assert.Equal("Save Analog Data|Analog Data (*.anb)|*.anb", seen("ExportANB"))
    End Sub

    <Fact>
    Public Sub KineticsCentroidAndAsyncExportsCheckWhatIsLoaded()
        Assert.Equal("No selected MarkerSet.", seen("ExportKinetics"))
        Assert.Equal("No video files loaded", seen("ExportCRC"))
        Assert.Equal("No capture loaded", seen("ExportAsync"))
    End Sub

    <Fact>
    Public Sub AncImportAsksForAnAncFile()
        Assert.Equal("Import ANC File|Analog Data (*.anc)|*.anc", seen("ImportANC"))
    End Sub

    <Fact>
    Public Sub SkeletonFromHtrAsksForAnHtrFile()
        Assert.Equal("Convert HTR File|HTR Files|*.htr", seen("SkeletonFromHTR"))
    End Sub

    <Fact>
    Public Sub ModImportWarnsThenNeedsAMarkerSetAndModExportAndFbxAppendNeedOne()
        ' The warning is stored under its own key, so the later "No Marker Set Selected" check
        ' does not overwrite it.
        Assert.Equal("This will replace your current skeleton definition. Do you wish to continue?", seen("ImportMODAsk"))
        Assert.Equal("No Marker Set Selected", seen("ImportMOD"))
        Assert.Equal("No Marker Set Selected", seen("ExportMOD"))
        Assert.Equal("No Marker Set Selected", seen("AppendFBX"))
    End Sub

    <Fact>
    Public Sub SkinDebuggingOpens()
        Assert.Equal("Skin Debug", seen("SkinDebug"))
    End Sub

    <Fact>
    Public Sub MakeSlideNeedsPostMode()
        Assert.Equal("Must be in post process mode to create slides.", seen("MakeSlide"))
    End Sub

End Class

Public Class FileJobsStart
    ''' <summary>
    ''' Made once per test class, so the program starts only once for all these tests.
    ''' </summary>
    Public ReadOnly Seen As Dictionary(Of String, String) = StartTests.Start("FileJobs")
End Class

Partial Friend Class DriverSteps

    ''' <summary>
    ''' Entries are added as "Key=value". The C3D import stays last because it changes the current
    ''' folder for everything after it.
    ''' </summary>
    Public Shared Sub FileJobs(main As coRTex.MainForm, seen As List(Of String))
        ' Live mode makes Make Slide hit its post-mode check rather than build a slide.
        ClickModeSwitch(main, "btnLiveMode")
        Dim asks As New Dictionary(Of String, ToolStripItem) From {
            {"ImportC3D", main.ToolStripMenuItem_File_Import_c3d_file},
            {"ExportForces", main.ToolStripMenuItem_File_Export_Forces_file},
            {"ExportSIMM", main.ExportSIMMMotionFileToolStripMenuItem},
            {"ExportANB", main.SaveAnalogDataAsToolStripMenuItem},
            {"ImportANC", main.mnuFile_ImportAncFile},
            {"SkeletonFromHTR", main.ToolStripMenuItem_File_CreateSkeletonFromHtrFile}}
        For Each ask In asks
            ' The handler is registered before the click, so it is waiting when the click opens
            ' the dialog.
            WhenFileDialogShown(seen, ask.Key)
            ask.Value.PerformClick()
        Next
        ' With nothing loaded, each of these items shows a message instead of a dialog, and that
        ' message is recorded under the key.
        Dim checks As New Dictionary(Of String, ToolStripItem) From {
            {"ExportC3D", main.ToolStripMenuItem_file_Export_c3d_file},
            {"ExportKinetics", main.mnuExportKinetics},
            {"ExportCRC", main.ToolStripMenuItem_File_Export_crc_file},
            {"ExportAsync", main.ToolStripMenuItem_ExportAsyncDeviceData},
            {"ExportMOD", main.ToolStripMenuItem_File_ExportSkeletonmodFile},
            {"AppendFBX", Item(main, "ToolStripMenuItem_File_AppendToFBX")},
            {"MakeSlide", main.MakeSlideToolStripMenuItem}}
        For Each check In checks
            WhenMessageShown(seen, check.Key)
            check.Value.PerformClick()
        Next
        ' The import asks first; answered, it goes on to its own check.
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(box)
                      seen.Add("ImportMODAsk=" & MessageText(box))
                      box.Close()
                      ' This is registered only after the warning is closed, so it catches the
                      ' next message rather than the warning itself.
                      WhenMessageShown(seen, "ImportMOD")
                  End Sub)
        main.ToolStripMenuItem_File_ImportSkeleton_mod_file.PerformClick()
        Opens(main.SkinDebuggingToolStripMenuItem, seen, "SkinDebug")

        ' Last, as the import moves the current folder (kept for the next start too, so the folders
        ' of earlier runs go but that one): a C3D file chosen, its options confirmed.
        Dim c3dDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "jobs_c3d")).FullName
        ' Clears folders from earlier runs but keeps the current directory, which an earlier
        ' import may have moved into and which is still in use.
        For Each stale As String In Directory.GetDirectories(c3dDir).Where(Function(d) d <> Directory.GetCurrentDirectory())
            Directory.Delete(stale, True)
        Next
        ' The "N" format gives 32 hex digits with no hyphens, so each run gets its own file and
        ' folder name.
        Dim c3d As String = Path.Combine(c3dDir, Guid.NewGuid().ToString("N") & ".c3d")
        ' An empty file is enough here, since the test only checks that the folder was created.
        File.WriteAllText(c3d, "")
        ' For example, jobs_c3d\ab12.c3d gives jobs_c3d\ab12_ followed by the product name; a
        ' Nothing extension removes ".c3d".
        Dim folder As String = Path.ChangeExtension(c3d, Nothing) & "_" & Application.ProductName
        WhenFileDialogShown(c3d)
        ' Searches nested controls for the options dialog's OK button and presses it to confirm
        ' the defaults.
        WhenShown(Function(f) TypeOf f Is coRTex.C3DImportDialog, Sub(f) CType(f.Controls.Find("OK_Button", True)(0), Button).PerformClick())
        main.ToolStripMenuItem_File_Import_c3d_file.PerformClick()
        seen.Add("ImportC3DFolder=" & Directory.Exists(folder))
        ' Only the file is removed; the new folder may now be the current directory and is cleared
        ' on the next run.
        File.Delete(c3d)
    End Sub

End Class
