''' <summary>
''' Jobs that Mono's WinForms broke: typing into the Sky editor, hot keys after a dialog closes, and
''' a presentation of two slides.
''' </summary>
Public Class MonoTests

    <Fact>
    Public Sub KeysTypedIntoTheSkyEditorStayThereAndRunNoHotKey()
        Dim seen = StartTests.Start("Watchdog,SkyTyping")
        DriverSteps.AssertRanClean(seen)
        Assert.Equal("dim abc", seen("SkyTyping"))
    End Sub

    <Fact>
    Public Sub HotKeysRunAfterADialogClosesWithFocusInItsTextBox()
        Dim seen = StartTests.Start("Watchdog,HotKeyAfterDialogs")
        DriverSteps.AssertRanClean(seen)
        Assert.Equal("This change will take effect after exiting and restarting", seen("HotKeyCamerasMessage"))
        ' h opens Panel Help after Settings is closed and after File, New Session is cancelled.
        Assert.Equal("True,True", seen("HotKeyAfterDialogs"))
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

    ' Settings closed with its Cameras field edited (7 typed then BackSpace; its message OK'd), then
    ' File, New Session cancelled, each with focus in a text box; after each, h as the window system
    ' hands it to the control holding the keyboard focus: Panel Help shown?
    Public Shared Sub HotKeyAfterDialogs(main As coRTex.MainForm, seen As List(Of String))
        Dim helped As New List(Of Boolean)
        Dim typeKey = Sub(f As Control, c As Char)
                          For Each msg As Integer In If(f Is Nothing, {}, {&H100, &H102, &H101})
                              GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Message.Create(f.Handle, msg, New IntPtr(If(msg = &H102, AscW(c), AscW(Char.ToUpper(c)))), IntPtr.Zero)})
                          Next
                      End Sub
        Dim typeH = Sub()
                        Dim f As Control = Application.OpenForms.Cast(Of Control).FirstOrDefault(Function(o) o.ContainsFocus)
                        While f IsNot Nothing AndAlso Not f.Focused
                            f = f.Controls.Cast(Of Control).FirstOrDefault(Function(o) o.ContainsFocus)
                        End While
                        typeKey(f, "h"c)
                        Dim help As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Visible AndAlso o.Text.StartsWith("Panel help"))
                        helped.Add(help IsNot Nothing)
                        If help IsNot Nothing Then help.Close()
                    End Sub
        ' The New Session dialog the start may have opened is cancelled first.
        Application.OpenForms.OfType(Of coRTex.NewSession_Popup)().FirstOrDefault(Function(f) f.Visible)?.Cancel_Button.PerformClick()
        main.SettingsToolStripMenuItem.PerformClick()
        Dim settings As Form = Application.OpenForms.OfType(Of coRTex.SettingsPopup)().First()
        Dim cameras As TextBox = CType(Find(Find(settings, "CamerasTB"), "TextBox"), TextBox)
        cameras.Focus()
        cameras.Select(cameras.TextLength, 0)
        typeKey(cameras, "7"c)
        typeKey(cameras, ChrW(Keys.Back))
        WhenMessageShown(seen, "HotKeyCamerasMessage")
        settings.Close()
        typeH()
        WhenShown(Function(f) TypeOf f Is coRTex.NewSession_Popup,
                  Sub(f)
                      Find(Find(f, "NewDirectoryName"), "TextBox").Focus()
                      CType(f, coRTex.NewSession_Popup).Cancel_Button.PerformClick()
                  End Sub)
        main.mnuNewSession.PerformClick()
        typeH()
        seen.Add("HotKeyAfterDialogs=" & String.Join(",", helped))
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
