''' <summary>
''' Jobs on what the main window shows, in one start: the composer's presentation preview, the 2-D
''' view's grid, and the marker sets (new, overview).
''' </summary>
Public Class ViewJobsStart
    Public ReadOnly Seen As Dictionary(Of String, String) = JobStarts.StartKeepingSettings("Watchdog,Post,Presentation,TwoDGridSize,NewMarkerSet,MarkerSetOverview,MarkerColour")
End Class

Public Class ViewJobsTests
    Implements IClassFixture(Of ViewJobsStart)

    Private ReadOnly m_Seen As Dictionary(Of String, String)

    Public Sub New(start As ViewJobsStart)
        m_Seen = start.Seen
        DriverSteps.AssertRanClean(m_Seen)
    End Sub

    <Fact>
    Public Sub ThePresentationPreviewHidesTheMenusAndReturnsToTheModeItCameFrom()
        Assert.Equal("3,False|2,True", m_Seen("Presentation"))
    End Sub

    <Fact>
    Public Sub TheTwoDGridSizeRefusesAValueThatIsNoNumber()
        Assert.Equal("Invalid Value. Enter an integer in the range [1,100].", m_Seen("TwoDGridSize"))
    End Sub

    <Fact>
    Public Sub ANewMarkerSetNeedsAName()
        Assert.Equal("A marker set name must be entered.", m_Seen("NewMarkerSet"))
    End Sub

    <Fact>
    Public Sub TheMarkerSetOverviewCountsTheLoadedSetsAndMovesWithTheTabStrip()
        ' The first set's tab selected stays the main set.
        Assert.Equal("2 MarkerSets Loaded. Live (2) Post (2)|walk", m_Seen("MarkerSetOverview"))
        ' A row click moves the tab strip, and a tab click still moves the overview.
        Assert.Equal("ball,walk,ball", m_Seen("OverviewClicks"))
    End Sub

    <Fact>
    Public Sub AMarkersColourDropDownClosedWithNoSwatchClickedKeepsItsColour()
        Assert.Equal("3,5", m_Seen("MarkerColour"))
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub Presentation(main As coRTex.MainForm, seen As List(Of String))
        Click(main.ctlMotionComposer, "PreviewButton")
        Dim preview As String = coRTex.GlobalScope.g_ProgramMode & "," & main.MenuStripMainForm.Visible
        Click(coRTex.GlobalScope.PresentationControl1, "buttonReturn")
        seen.Add("Presentation=" & preview & "|" & coRTex.GlobalScope.g_ProgramMode & "," & main.MenuStripMainForm.Visible)
    End Sub

    Public Shared Sub TwoDGridSize(main As coRTex.MainForm, seen As List(Of String))
        Dim box As ToolStripTextBox = main.GridSizeToolStripTextBox
        box.Text = "ten"
        WhenMessageShown(seen, "TwoDGridSize")
        GetType(ToolStripControlHost).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Public Shared Sub NewMarkerSet(main As coRTex.MainForm, seen As List(Of String))
        Click(main, "mnuNewMarkerSet")
        Dim dialog As Form = Shown(Of coRTex.NewMarkerSetDialog)()
        WhenMessageShown(seen, "NewMarkerSet")
        Press(Find(dialog, "m_btnCreate"))
        dialog.Hide()
    End Sub

    ' Two marker sets added and the first one's tab selected, then the overview opened: its title
    ' and the name on the tab of the main marker set (post mode).
    Public Shared Sub MarkerSetOverview(main As coRTex.MainForm, seen As List(Of String))
        Dim folder As String = FolderWith(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()), "sets", "walk.mars", "ball.mars")
        For Each name As String In {"walk.mars", "ball.mars"}
            WhenFileDialogShown(Path.Combine(folder, name))
            Click(main, "mnuAddMarkerSet")
        Next
        Dim tabs As TabControl = main.ctlMainMarkerSetSelector.MarkerSetTabs
        tabs.SelectedIndex = 1
        tabs.SelectedIndex = 0
        Click(main, "MarkerSetOverviewToolStripMenuItem")
        Dim popup As Form = Shown(Of coRTex.LoadedMarkerSetsOverviewPopup)()
        seen.Add("MarkerSetOverview=" & popup.Text & "|" & tabs.TabPages(coRTex.EVaRT_dll_Declarations.Orion_GetMainMarkerSet(-4, 0)).Text)
        ' Ball's row clicked, walk's tab, ball's row again: the tab selected, the overview's row
        ' selected, the tab selected.
        Dim grid As DataGridView = CType(Find(Find(popup, "MarkerSetsGrid"), "Grid"), DataGridView)
        Dim clickBall = Sub()
                            Dim cell As Rectangle = grid.GetCellDisplayRectangle(1, 1, False)
                            For Each handler As String In {"OnMouseDown", "OnMouseUp"}
                                GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)})
                            Next
                            Application.DoEvents()
                        End Sub
        clickBall()
        Dim clicks As String = tabs.SelectedTab.Text
        tabs.SelectedIndex = 0
        clicks &= "," & CStr(grid.SelectedRows(0).Tag.Name)
        clickBall()
        seen.Add("OverviewClicks=" & clicks & "," & tabs.SelectedTab.Text)
        popup.Hide()
    End Sub

    ' A marker's Color row opened as the property grid opens it: swatch 3 clicked on one marker,
    ' then the drop-down closed with no swatch clicked on a marker of colour 5 (what each edit gives).
    Public Shared Sub MarkerColour(main As coRTex.MainForm, seen As List(Of String))
        Dim edited As New List(Of Object)
        For Each pick As Integer In {3, -1}
            Dim grid As New PropertyGrid With {.SelectedObject = New coRTex.MarkerDef(-1) With {.ColorIndex = 5}}
            Dim row As GridItem = grid.SelectedGridItem.Parent.GridItems.Cast(Of GridItem)().First(Function(p) p.PropertyDescriptor.Name = "ColorIndex")
            edited.Add(CType(row.PropertyDescriptor.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor).EditValue(CType(row, ITypeDescriptorContext), New DropDown With {.Opened = Sub(control) If pick >= 0 Then Press(control.Controls.Cast(Of Control)().First(Function(c) CInt(c.Tag) = pick))}, row.Value))
        Next
        seen.Add("MarkerColour=" & String.Join(",", edited))
    End Sub

End Class
