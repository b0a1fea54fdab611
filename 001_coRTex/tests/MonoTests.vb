''' <summary>
''' Jobs that Mono's WinForms broke: typing into the Sky editor, and a presentation of two slides.
''' </summary>
Public Class MonoTests

    <Fact>
    Public Sub KeysTypedIntoTheSkyEditorStayThereAndRunNoHotKey()
        Dim seen = StartTests.Start("Watchdog,SkyTyping")
        DriverSteps.AssertRanClean(seen)
        Assert.Equal("dim abc", seen("SkyTyping"))
    End Sub

    <Fact>
    Public Sub PreviewNextAndPrevStayInPresentation()
        Dim seen = JobStarts.StartKeepingSettings("Watchdog,PresentSlides")
        DriverSteps.AssertRanClean(seen)
        Assert.Equal("3,3,3", seen("PresentSlides"))
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Tools, Sky; New; keys typed into the editor (Space and letters are hot keys of the main window).
    Public Shared Sub SkyTyping(main As coRTex.MainForm, seen As List(Of String))
        main.ToolStripMenuItem_Tools_Sky.PerformClick()
        Dim sky As coRTex.SkyForm = coRTex.GlobalScope.frmSky
        sky.mnuNew.PerformClick()
        Dim box As TextBox = sky.Controls.Find("InputText", True).Last().Controls.OfType(Of TextBox)().First()
        box.Text = ""
        box.Focus()
        ' Each key as the window system hands it to the text box: key down, its character, key up.
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each c As Char In "dim abc"
            For Each msg As Integer In {&H100, &H102, &H101}
                wndProc.Invoke(box, {Message.Create(box.Handle, msg, New IntPtr(If(msg = &H102, AscW(c), AscW(Char.ToUpper(c)))), IntPtr.Zero)})
            Next
        Next
        seen.Add("SkyTyping=" & box.Text)
        ' The typed script is dropped unsaved.
        box.Modified = False
        sky.Close()
    End Sub

    ' Post mode; two slides made; the composer's Preview, then Next and Prev: the mode after each.
    Public Shared Sub PresentSlides(main As coRTex.MainForm, seen As List(Of String))
        ClickModeSwitch(main, "btnPostMode")
        main.MakeSlideToolStripMenuItem.PerformClick()
        main.MakeSlideToolStripMenuItem.PerformClick()
        Click(main.ctlMotionComposer, "PreviewButton")
        Dim modes As String = CStr(coRTex.GlobalScope.g_ProgramMode)
        Press(Find(coRTex.GlobalScope.PresentationControl1, "ButtonNextFrame"))
        modes &= "," & coRTex.GlobalScope.g_ProgramMode
        Press(Find(coRTex.GlobalScope.PresentationControl1, "ButtonPrevFrame"))
        seen.Add("PresentSlides=" & modes & "," & coRTex.GlobalScope.g_ProgramMode)
        Press(Find(coRTex.GlobalScope.PresentationControl1, "buttonReturn"))
    End Sub

End Class
