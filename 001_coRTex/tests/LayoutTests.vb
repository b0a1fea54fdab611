''' <summary>
''' The main window's layout at its default size: the graphics area between the tool strips and the
''' dashboard, its panes under the Layouts menu, the Workflow tab and the post tool strip, and the
''' windows that menu items open.
''' </summary>
Public Class LayoutTests

    <Fact>
    Public Sub TheGraphicsAreaFourPanesWorkflowTasksAndPostToolsShowWhole()
        Dim seen = StartTests.Start("Live,GraphicsArea,WorkflowTasks,Post,PostTools")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        ' Workflow tab after four tasks are added, and the post tool strip before and after one more
        ' layout: nothing cut or out of reach.
        Assert.Equal("", seen("WorkflowHidden"))
        Assert.Equal("", seen("PostTools"))
        Assert.Equal("", seen("PostToolsAgain"))
        ' Height of the graphics area, then the share of it (in %) that the shown panes cover.
        Dim start() As Integer = Array.ConvertAll(seen("GraphicsArea").Split(","c), AddressOf Integer.Parse)
        Assert.True(start(0) >= 200, seen("GraphicsArea"))
        Assert.True(start(1) >= 90, seen("GraphicsArea"))
        ' Layouts, 4 Panes: four panes, each taking about a quarter of the area.
        Dim quarters() As Integer = Array.ConvertAll(seen("FourPanes").Split(","c), AddressOf Integer.Parse)
        Assert.Equal(4, quarters.Length)
        Assert.All(quarters, Sub(share) Assert.InRange(share, 20, 25))
    End Sub

    <Fact>
    Public Sub ToolsSettingsAndTheTrackExportsOpenTheirWindows()
        Dim seen = StartTests.Start("ExportTracks,Settings")
        Assert.Equal(coRTex.My.Resources.Resources.strExportTrb, seen("mnuExportTRB"))
        Assert.Equal(coRTex.My.Resources.Resources.strExportTrc, seen("mnuExportTRC"))
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Assert.Equal("True", seen("Settings"))
    End Sub

    <Fact>
    Public Sub EveryInputOfTheSystemTrackingAndPluginsSettingsPagesShowsCaptionsStandByTheirBoxesAndTheQuickFilesListFillsItsPanelWithItsColumnsWhole()
        Dim seen = StartTests.Start("SettingsInputs,CaptionPairs,QuickFilesList")
        Assert.False(seen.ContainsKey("Error"), If(seen.ContainsKey("Error"), seen("Error"), ""))
        Assert.All(seen("SettingsInputs").Split(","c), Sub(count) Assert.NotEqual("0", count))
        Assert.Equal("", seen("HiddenInputs"))
        Assert.Equal("", seen("LinkStretchApart"))
        Assert.Equal("", seen("CaptionsApart"))
        Assert.Equal("", seen("QuickFilesList"))
        Assert.Equal("", seen("QuickFilesColumns"))
    End Sub

End Class

Partial Friend Class DriverSteps

    ' Records the graphics area's height and the share of it the shown panes cover, then picks
    ' Layouts, 4 Panes and records each shown pane's share.
    Public Shared Sub GraphicsArea(main As coRTex.MainForm, seen As List(Of String))
        Dim area As Control = main.GraphicsControl
        seen.Add("GraphicsArea=" & area.Height & "," & ShownPanes(area).Sum(Function(share) share))
        main.ToolStripMenuItem_Layouts_4Panes.PerformClick()
        Application.DoEvents()
        seen.Add("FourPanes=" & String.Join(",", ShownPanes(area)))
    End Sub

    ' Workflow tab: picks 3D Perspective View and clicks Add four times, then adds Set Event On Frame;
    ' records the pickers' entries that do not fit their open list on one line; then scrolls each
    ' picker, Add and each task's name, Skip, buttons and parameter inputs into view and records those
    ' still not whole in view or whose text does not fit, and the strip's buttons that are not whole
    ' on the strip.
    Public Shared Sub WorkflowTasks(main As coRTex.MainForm, seen As List(Of String))
        Dim flow As coRTex.WorkflowControl = main.ctlWorkflowPanel
        Dim tabs As Object = flow.Parent
        For Each tab As Object In tabs.Tabs
            If tab.AttachedControl Is flow Then tabs.SelectedTab = tab
        Next
        CType(Find(flow, "m_cboCategory"), ComboBox).SelectedItem = "Data Views"
        CType(Find(flow, "m_cboTask"), ComboBox).SelectedItem = coRTex.HotKeyTask.ThreeDData
        For i As Integer = 1 To 4
            Press(Find(flow, "m_btnAdd"))
        Next
        ' A task with two parameters: its input rows count among the controls checked below.
        Dim category As ComboBox = CType(Find(flow, "m_cboCategory"), ComboBox)
        category.SelectedItem = coRTex.My.Resources.Resources.strBioFeedTrakControl
        CType(Find(flow, "m_cboTask"), ComboBox).SelectedItem = coRTex.WorkflowTask.SetEventOnFrame
        Press(Find(flow, "m_btnAdd"))
        Application.DoEvents()
        Dim hidden As New List(Of String)
        ' Each picker's open list is wide enough for every entry on one line (beside a scroll bar).
        For Each entry As Object In category.Items
            category.SelectedItem = entry
            For Each picker As ComboBox In {category, CType(Find(flow, "m_cboTask"), ComboBox)}
                Dim room As Integer = Math.Max(picker.Width, picker.DropDownWidth) - SystemInformation.VerticalScrollBarWidth - 4
                hidden.AddRange(From item As Object In picker.Items Where TextRenderer.MeasureText(item.ToString(), picker.Font).Width > room Select picker.Name & ":" & item.ToString())
            Next
        Next
        Dim names() As String = {"m_cboCategory", "m_cboTask", "m_btnAdd", "m_lblName", "CheckBoxSkip", "m_btnUp", "m_btnDown", "m_btnDelete"}
        Dim inputs = TaskInputs(flow)
        For Each found As Control In names.SelectMany(Function(n) flow.Controls.Find(n, True)).Concat(inputs)
            ' As a user drags each scroll bar, innermost first, to bring its top left corner into view.
            Dim outer As Control = found.Parent
            Do While outer IsNot flow.Parent
                Dim pane = TryCast(outer, ScrollableControl)
                Dim at As Rectangle = outer.RectangleToClient(found.RectangleToScreen(found.ClientRectangle))
                If pane IsNot Nothing AndAlso pane.AutoScroll Then pane.AutoScrollPosition = New Point(at.X - pane.AutoScrollPosition.X, at.Y - pane.AutoScrollPosition.Y)
                outer = outer.Parent
            Loop
            Application.DoEvents()
            Dim box As Rectangle = found.RectangleToScreen(found.ClientRectangle)
            outer = found.Parent
            Do While outer IsNot flow.Parent AndAlso outer.RectangleToScreen(outer.ClientRectangle).Contains(box)
                outer = outer.Parent
            Loop
            Dim fits As Boolean = TextRenderer.MeasureText(found.Text, found.Font, New Size(found.Width - If(TypeOf found Is ComboBox, 20, 0), 0), TextFormatFlags.WordBreak).Height <= found.Height
            If outer IsNot flow.Parent OrElse Not fits Then hidden.Add(found.Name & "(" & found.Text & ")")
        Next
        Dim strip As ToolStrip = CType(Find(flow, "tools"), ToolStrip)
        hidden.AddRange(From item As ToolStripItem In strip.Items Where item.Placement <> ToolStripItemPlacement.Main OrElse item.Bounds.Right > strip.Width Select item.Name)
        seen.Add("WorkflowHidden=" & String.Join(",", hidden))
    End Sub

    ' Post mode: records the post tool strip's items that lie on the strip but not beside the item
    ' before them and inside the strip, then does so again after one more layout of the strip.
    Public Shared Sub PostTools(main As coRTex.MainForm, seen As List(Of String))
        Dim strip As ToolStrip = main.PPToolStrip.Controls.OfType(Of ToolStrip)().First()
        For Each key As String In {"PostTools", "PostToolsAgain"}
            Dim right As Integer = 0
            Dim cut As New List(Of String)
            For Each item As ToolStripItem In strip.Items
                If item.Placement <> ToolStripItemPlacement.Main OrElse Not item.Visible Then Continue For
                If item.Bounds.Left < right OrElse item.Bounds.Right > strip.Width Then cut.Add(item.Name)
                right = item.Bounds.Right
            Next
            seen.Add(key & "=" & String.Join(",", cut))
            strip.PerformLayout()
        Next
    End Sub

    ' The share (in %) of area that each shown pane covers, clipped to what its containers show.
    Private Shared Function ShownPanes(area As Control) As List(Of Integer)
        Dim shares As New List(Of Integer)
        Dim total As Double = Math.Max(1, area.Width * area.Height)
        Dim visit As Action(Of Control, Rectangle) = Nothing
        visit = Sub(c, clip)
                    For Each child As Control In c.Controls
                        If Not child.Visible Then Continue For
                        Dim shown As Rectangle = Rectangle.Intersect(clip, area.RectangleToClient(child.RectangleToScreen(child.ClientRectangle)))
                        If child.GetType().Name = "GraphicsPane" Then
                            shares.Add(CInt(100 * shown.Width * shown.Height / total))
                        Else
                            visit(child, shown)
                        End If
                    Next
                End Sub
        visit(area, area.ClientRectangle)
        Return shares
    End Function

    Public Shared Sub Settings(main As coRTex.MainForm, seen As List(Of String))
        main.SettingsToolStripMenuItem.PerformClick()
        Dim popup As Form = Application.OpenForms.OfType(Of coRTex.SettingsPopup)().FirstOrDefault()
        seen.Add("Settings=" & (popup IsNot Nothing AndAlso popup.Visible))
        If popup IsNot Nothing Then popup.Close()
    End Sub

    ' Tools, Settings: on the System, Tracking and Plugins pages, records how many inputs each page
    ' has and the names of those not wholly inside the dialog's visible area; on the Post page, the
    ' Link Stretch labels not level with their spin boxes.
    Public Shared Sub SettingsInputs(main As coRTex.MainForm, seen As List(Of String))
        main.SettingsToolStripMenuItem.PerformClick()
        Dim popup As Form = Application.OpenForms.OfType(Of coRTex.SettingsPopup)().First()
        Dim tabs As TabControl = popup.Controls.OfType(Of TabControl)().First()
        Dim counts As New List(Of Integer)
        Dim hidden As New List(Of String)
        For Each name As String In {"Settings_System", "Settings_Tracking", "Settings_Plugins"}
            tabs.SelectedTab = tabs.TabPages(name)
            Application.DoEvents()
            Dim inputs As New List(Of Control)
            Dim visit As Action(Of Control) = Nothing
            visit = Sub(c)
                        For Each child As Control In c.Controls
                            If Not child.Visible Then Continue For
                            ' The program's own text box counts as one input.
                            If TypeOf child Is coRTex.MyTextEdit OrElse TypeOf child Is TextBoxBase OrElse TypeOf child Is ComboBox OrElse TypeOf child Is ButtonBase OrElse TypeOf child Is UpDownBase Then
                                inputs.Add(child)
                            Else
                                visit(child)
                            End If
                        Next
                    End Sub
            visit(tabs.SelectedTab)
            counts.Add(inputs.Count)
            For Each input As Control In inputs
                Dim box As Rectangle = input.Parent.RectangleToScreen(input.Bounds)
                Dim outer As Control = input.Parent
                Do While outer IsNot popup.Parent AndAlso outer.RectangleToScreen(outer.ClientRectangle).Contains(box)
                    outer = outer.Parent
                Loop
                If outer IsNot popup.Parent Then hidden.Add(input.Name & "(" & input.Text & ")")
            Next
        Next
        seen.Add("SettingsInputs=" & String.Join(",", counts))
        seen.Add("HiddenInputs=" & String.Join(",", hidden))
        ' Post page: each Link Stretch label stands level with its spin box, left of it.
        tabs.SelectedTab = tabs.TabPages("Settings_Post")
        Application.DoEvents()
        Dim apart As New List(Of String)
        For Each pair As String() In {New String() {"LinkStrectchNewIdLabel", "LinkStretchNewIDUpDown"}, New String() {"LinkStrechBadLabel", "LinkStretchBadUpDown"}}
            Dim label As Control = Find(popup, pair(0))
            Dim box As Control = Find(popup, pair(1))
            Dim middle As Integer = label.Top + label.Height \ 2
            If label.Right > box.Left OrElse middle < box.Top OrElse middle > box.Bottom Then apart.Add(pair(0))
        Next
        seen.Add("LinkStretchApart=" & String.Join(",", apart))
        popup.Close()
    End Sub

    ' Settings' 3D Display page, Recording Settings, Event Graphs, and Measure Prop and the GaitTrak
    ' subject group (made, as here the engine has no prop and the solution no licence): records the
    ' captions that stand apart from their own boxes, and the GaitTrak name if cut short.
    Public Shared Sub CaptionPairs(main As coRTex.MainForm, seen As List(Of String))
        Dim apart As New List(Of String)
        main.SettingsToolStripMenuItem.PerformClick()
        Dim popup As Form = Application.OpenForms.OfType(Of coRTex.SettingsPopup)().First()
        Dim tabs As TabControl = popup.Controls.OfType(Of TabControl)().First()
        tabs.SelectedTab = tabs.TabPages("Settings_3dDisplay")
        Application.DoEvents()
        Dim display As Control = coRTex.Show3DSettings.GetRef()
        apart.AddRange(CaptionsApart(Find(display, "TrajLenGB"), "Label1", "TrajBeforeUpDown", "Label2", "TrajAfterUpDown"))
        apart.AddRange(CaptionsApart(Find(display, "GroupBox1"), "Label7", "udNearClip", "Label6", "udFarClip"))
        popup.Close()
        Press(main.ctlLiveModeDashBoard.SettingsButton)
        Dim recording As Form = Shown(Of coRTex.RecordingSettingsForm)()
        apart.AddRange(CaptionsApart(Find(recording, "GroupBox2"), "MinDigits_TrialNumberLabel", "MinDigits_TrialNumberTextBox"))
        apart.AddRange(CaptionsApart(Find(recording, "GroupBox3"), "Label4", "PostTrigger_MaxFrames_TB", "Label5", "PostTrigger_MaxFilesize_TB"))
        recording.Close()
        main.mnuEventEditor.PerformClick()
        Dim graphs As Form = Shown(Of coRTex.EventGraphsPopup)()
        apart.AddRange(CaptionsApart(graphs, "Label4", "FrameUpDown", "Label1", "lblName", "Label2", "lblType"))
        graphs.Close()
        Using prop As New coRTex.MeasurePropPopup()
            apart.AddRange(CaptionsApart(Find(prop, "Frame1"), "Label1", "CompleteFramesLabel", "Label2", "TotalFramesLabel"))
        End Using
        Using gait As New coRTex.GaitControl(coRTex.GaitControl.eGaitType.Walking)
            apart.AddRange(CaptionsApart(Find(gait, "gbSubject"), "LabelSubjectWeight", "txtWeight", "SubjectHeghtLabel", "txtHeight", "Label2", "rbMale",
                                         "Label3", "txtDiagnosis", "Label4", "txtPatientNumber", "Label5", "txtAge", "Label6", "txtTechnician",
                                         "Label7", "txtLeftFootLen", "Label1", "txtDate", "Label8", "txtRightFootLen", "Label9", "txtSubject"))
            Dim name As Control = Find(gait, "AppLabel")
            If name.Width < name.PreferredSize.Width Then apart.Add(name.Text)
        End Using
        seen.Add("CaptionsApart=" & String.Join(",", apart))
    End Sub

    ' The captions of group, given each before its own box, that stand neither left of their box
    ' and level with it nor above it, or nearer another of these boxes than their own.
    Private Shared Function CaptionsApart(group As Control, ParamArray pairs As String()) As List(Of String)
        Dim boxes As New List(Of Rectangle)
        For i As Integer = 1 To pairs.Length - 1 Step 2
            boxes.Add(group.Controls(pairs(i)).Bounds)
        Next
        Dim gap As Func(Of Rectangle, Rectangle, Integer) = Function(a, b) Math.Max(0, Math.Max(b.Left - a.Right, a.Left - b.Right)) + Math.Max(0, Math.Max(b.Top - a.Bottom, a.Top - b.Bottom))
        Dim apart As New List(Of String)
        For i As Integer = 0 To boxes.Count - 1
            Dim caption As Rectangle = group.Controls(pairs(2 * i)).Bounds
            Dim box As Rectangle = boxes(i)
            Dim middle As Integer = caption.Top + caption.Height \ 2
            Dim beside As Boolean = caption.Right <= box.Left AndAlso middle >= box.Top AndAlso middle <= box.Bottom
            Dim above As Boolean = caption.Bottom <= box.Top AndAlso caption.Left < box.Right AndAlso caption.Right > box.Left
            If Not (beside OrElse above) OrElse boxes.Any(Function(other) gap(caption, other) < gap(caption, box)) Then apart.Add(group.Name & "." & pairs(2 * i))
        Next
        Return apart
    End Function

    ' Tools, Quick Files: records the file list's bounds and its panel's size unless the list lies
    ' whole in its panel and reaches to within 8 pixels of the panel's right and bottom edges; then
    ' the headers of its columns narrower than their text.
    Public Shared Sub QuickFilesList(main As coRTex.MainForm, seen As List(Of String))
        main.ToolStripMenuItem_Tools_QuickFiles.PerformClick()
        Dim quick As Form = Shown(Of coRTex.frmQuickFiles1)()
        Application.DoEvents()
        Dim list As Control = Find(quick, "FileList")
        Dim room As Size = list.Parent.ClientSize
        Dim fills As Boolean = list.Left >= 0 AndAlso list.Top >= 0 AndAlso list.Right <= room.Width AndAlso list.Bottom <= room.Height AndAlso
            list.Right >= room.Width - 8 AndAlso list.Bottom >= room.Height - 8
        seen.Add("QuickFilesList=" & If(fills, "", list.Bounds.ToString() & " in " & room.ToString()))
        seen.Add("QuickFilesColumns=" & String.Join(",", From column As DataGridViewColumn In CType(list, DataGridView).Columns
                                                         Where column.Width < TextRenderer.MeasureText(column.HeaderText, list.Font).Width Select column.HeaderText))
        quick.Close()
    End Sub

    ' File, Import/Export, Export TRB and Export TRC: records the title of the save dialog each opens.
    Public Shared Sub ExportTracks(main As coRTex.MainForm, seen As List(Of String))
        For Each item As ToolStripMenuItem In {main.mnuExportTRB, main.mnuExportTRC}
            Dim key As String = item.Name
            WhenShown(Function(f) f.Text = coRTex.My.Resources.Resources.strExportTrb OrElse f.Text = coRTex.My.Resources.Resources.strExportTrc,
                      Sub(dialog)
                          seen.Add(key & "=" & dialog.Text)
                          dialog.Close()
                      End Sub)
            item.PerformClick()
        Next
    End Sub

End Class
