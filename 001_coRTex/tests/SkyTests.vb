''' <summary>
''' Sky scripts: compiled by the Visual Basic compiler the program runs and run in the program, from
''' the Sky window and from the command line.
''' </summary>
Public Class SkyTests

    <Fact>
    Public Sub AScriptRunFromTheSkyWindowShowsItsOutput()
        Dim seen = StartTests.Start("SkyRun")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Assert.Contains("Sum 42", seen("SkyOutput"))
    End Sub

    <Fact>
    Public Sub AScriptWhoseStringHoldsAnApostropheAndSkyMainRunsWhole()
        Dim seen = StartTests.Start("SkyRunQuoted")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Assert.Contains("SkyMain's sum 42", seen("SkyOutput"))
    End Sub

    <Fact>
    Public Sub ACompileErrorInTheSkyWindowNamesTheScriptLine()
        Dim seen = StartTests.Start("SkyCompileError")
        Assert.Contains("jobs_sky_error.sky(2) : error", seen("SkyOutput"))
    End Sub

    <Fact>
    Public Sub RunSkyScriptOnTheCommandLineRunsTheScriptAndExits()
        Dim script As String = Path.GetTempFileName()
        Dim written As String = script & ".out"
        Try
            File.WriteAllText(script, "Sub SkyMain()" & vbLf & "    System.IO.File.WriteAllText(""" & written & """, CStr(6 * 7))" & vbLf & "End Sub" & vbLf)
            ' Mono splits the arguments as a Unix shell does (the quotes keep the backslash). Start
            ' fails unless the program exits by itself.
            StartTests.Start("", """\RunSkyScript"" """ & script & """")
            Assert.Equal("42", File.ReadAllText(written))
        Finally
            File.Delete(script)
            File.Delete(written)
        End Try
    End Sub

    <Fact>
    Public Sub RunSkyScriptOnTheCommandLineExitsForAMissingScript()
        StartTests.Start("", """\RunSkyScript"" missing.sky")
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Tools, Sky; New; a script that prints a computed value; Run: the output box's text.
    Public Shared Sub SkyRun(main As coRTex.MainForm, seen As List(Of String))
        RunNewSkyScript(main, seen, "Sum ")
    End Sub

    ' As SkyRun, with a message text that holds an apostrophe and the word SkyMain.
    Public Shared Sub SkyRunQuoted(main As coRTex.MainForm, seen As List(Of String))
        RunNewSkyScript(main, seen, "SkyMain's sum ")
    End Sub

    Private Shared Sub RunNewSkyScript(main As coRTex.MainForm, seen As List(Of String), text As String)
        main.ToolStripMenuItem_Tools_Sky.PerformClick()
        Dim sky As coRTex.SkyForm = coRTex.GlobalScope.frmSky
        sky.mnuNew.PerformClick()
        sky.Controls.Find("InputText", True).Last().Text = "Sub SkyMain()" & vbLf & "    Message(""" & text & """ & (20 + 22))" & vbLf & "End Sub" & vbLf
        sky.mnuRun.PerformClick()
        seen.Add("SkyOutput=" & sky.OutputText.Text.Replace(vbCr, " ").Replace(vbLf, " "))
        sky.Close()
    End Sub

    ' Tools, Sky; Open a script whose second line names an unknown type; Run: the output box's text.
    Public Shared Sub SkyCompileError(main As coRTex.MainForm, seen As List(Of String))
        Dim script As String = Path.Combine(Path.GetTempPath(), "jobs_sky_error.sky")
        File.WriteAllText(script, "Sub SkyMain()" & vbLf & "    Dim x As NoSuchType" & vbLf & "End Sub" & vbLf)
        main.ToolStripMenuItem_Tools_Sky.PerformClick()
        Dim sky As coRTex.SkyForm = coRTex.GlobalScope.frmSky
        WhenFileDialogShown(script)
        sky.mnuOpen.PerformClick()
        sky.mnuRun.PerformClick()
        seen.Add("SkyOutput=" & sky.OutputText.Text.Replace(vbCr, " ").Replace(vbLf, " "))
        sky.Close()
        File.Delete(script)
    End Sub

End Class
