''' <summary>
''' Jobs that pass text to the engine and data views that make the graph text cursor, each through
''' the program as it starts.
''' </summary>
Public Class DeclarationsTests

    <Fact>
    Public Sub NewSubjectTakesATypedNameAndAnEmptyOneAndAncConversionRuns()
        Dim seen = StartTests.Start("NewSubjectName,ConvertAnc")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        ' The name field keeps what was typed, then the cleared text.
        Assert.Equal("True,Anna,", seen("NewSubject"))
        Assert.Equal("True", seen("ConvertAnc"))
    End Sub

    <Fact>
    Public Sub XyzGraphAnd3DDisplayBindTheSelectedPane()
        Dim seen = StartTests.Start("XyzGraph,ThreeDDisplay")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Assert.False(seen.ContainsKey("Box"), If(seen.ContainsKey("Box"), seen("Box"), ""))
        Assert.Equal(CStr(coRTex.GlobalScope.TYPE_XYZ_GRAPHS), seen("XyzGraph"))
        Assert.Equal(CStr(coRTex.GlobalScope.TYPE_3D_PERSPECTIVE), seen("ThreeDDisplay"))
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Tools, New Subject; types a name into the Name field, then clears it.
    Public Shared Sub NewSubjectName(main As coRTex.MainForm, seen As List(Of String))
        main.ToolStripMenuItem_Tools_NewSubject.PerformClick()
        Dim form As coRTex.NewSubject = Application.OpenForms.OfType(Of coRTex.NewSubject)().First()
        form.Name_Text.Text = "Anna"
        Dim typed As String = form.Name_Text.Text
        form.Name_Text.Text = ""
        seen.Add("NewSubject=" & form.Visible & "," & typed & "," & form.Name_Text.Text)
    End Sub

    Public Shared Sub ConvertAnc(main As coRTex.MainForm, seen As List(Of String))
        main.ToolStripMenuItem_File_Convert_anc_file.PerformClick()
        seen.Add("ConvertAnc=True")
    End Sub

    ' Data View, XYZ Graph: the selected pane's type afterwards; any message box is kept as Box.
    Public Shared Sub XyzGraph(main As coRTex.MainForm, seen As List(Of String))
        WhenMessageShown(seen, "Box")
        main.ToolStripMenuItem_DataViews_XYZGraph.PerformClick()
        seen.Add("XyzGraph=" & main.GraphicsControl.GetPaneDataType(main.GraphicsControl.GetSelectedPaneIndex()))
    End Sub

    Public Shared Sub ThreeDDisplay(main As coRTex.MainForm, seen As List(Of String))
        main.ToolStripMenuItem_DataViews_3D_Display.PerformClick()
        seen.Add("ThreeDDisplay=" & main.GraphicsControl.GetPaneDataType(main.GraphicsControl.GetSelectedPaneIndex()))
    End Sub

End Class
