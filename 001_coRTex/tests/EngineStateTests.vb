''' <summary>
''' Jobs that go on from what the engine keeps of what the program gave it (the capture loaded, the
''' marker sets and events added, the main marker set selected): each test reads what one job of one
''' shared start did.
''' </summary>
Public Class EngineStateTests
    Implements IClassFixture(Of EngineStateTests.Start)

    Public Class Start
        Public ReadOnly Seen As Dictionary(Of String, String) = JobStarts.StartKeepingSettings("EngineStateJobs")
    End Class

    Private ReadOnly m_Seen As Dictionary(Of String, String)

    Public Sub New(ByVal start As Start)
        m_Seen = start.Seen
    End Sub

    <Fact>
    Public Sub ACaptureLoadedPackagedAsAZipHoldsTheCapture()
        EngineAnswersTests.AssertJob(m_Seen, "Package", "walk.cap")
    End Sub

    <Fact>
    Public Sub AddingASecondMarkerSetKeepsTheFirst()
        EngineAnswersTests.AssertJob(m_Seen, "AddMarkerSets", "walk,ball")
    End Sub

    <Fact>
    Public Sub CreateTemplateOpensForTheMarkerSetSelected()
        EngineAnswersTests.AssertJob(m_Seen, "CreateTemplate", "True,walk")
    End Sub

    <Fact>
    Public Sub TheEventDefinerListsTheEventsAndCycleAddedAndRemovesAnEventAndTheCycle()
        EngineAnswersTests.AssertJob(m_Seen, "EventDefiner", "User,Threshold,Gait <LHS>,Gait <LTO>,Gait <LHSFP>,Gait <RHS>,Gait <RTO>,Gait <RHSFP>,Cycle")
        Assert.Equal("stride", m_Seen("CycleNamed"))
        Assert.Equal("Color,Data Variable,Event Script,Marker Set", m_Seen("EventEditors"))
        Assert.Equal("Threshold,Gait <LHS>,Gait <LTO>,Gait <LHSFP>,Gait <RHS>,Gait <RTO>,Gait <RHSFP>", m_Seen("EventRemoved"))
    End Sub

    <Fact>
    Public Sub AThresholdEventsDataVariableChosenShowsInItsRowAndAfterReopening()
        Dim chosen As String = "Virtual Marker Position: XYZ=0, MarkerSetName=walk"
        EngineAnswersTests.AssertJob(m_Seen, "EventVariable", chosen & "|" & chosen)
    End Sub

End Class

Partial Friend Class DriverSteps

    Public Shared Sub EngineStateJobs(main As coRTex.MainForm, seen As List(Of String))
        Dim root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        MessageBoxes(seen)

        ' File, Load Capture, then Package Capture as a zip: the entries of the zip made.
        Job(seen, "Package", Sub()
                                 Dim zip As String = Path.Combine(root, "walk.zip")
                                 WhenCaptureChosen(Path.Combine(FolderWith(root, "walk", "walk.cap"), "walk.cap"))
                                 main.mnuLoadCapture.PerformClick()
                                 WhenShown(Function(f) TypeOf f Is coRTex.PackageCaptureDialog,
                                           Sub(dialog)
                                               CType(Find(dialog, "rbZip"), RadioButton).Checked = True
                                               Press(Find(dialog, "btnOk"))
                                               WhenFileDialogShown(zip)
                                           End Sub)
                                 Click(main, "mnuPackageCapture")
                                 Using entries As New ICSharpCode.SharpZipLib.Zip.ZipFile(zip)
                                     seen.Add("Package=" & String.Join(",", entries.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry)().Select(Function(e) e.Name)))
                                 End Using
                             End Sub)

        ' File, Add MarkerSet, once for each of two files: the marker-set tabs.
        Job(seen, "AddMarkerSets", Sub()
                                       Dim folder As String = FolderWith(root, "sets", "walk.mars", "ball.mars")
                                       For Each name As String In {"walk.mars", "ball.mars"}
                                           WhenFileDialogShown(Path.Combine(folder, name))
                                           Click(main, "mnuAddMarkerSet")
                                       Next
                                       Dim tabs As TabControl = main.ctlMainMarkerSetSelector.MarkerSetTabs
                                       seen.Add("AddMarkerSets=" & String.Join(",", tabs.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text)))
                                   End Sub)

        ' In post mode, ball's tab then walk's tab clicked, then the post tool strip's Create
        ' Template: "<its dialog shown>,<the marker-set name it shows>".
        Job(seen, "CreateTemplate", Sub()
                                        ClickModeSwitch(main, "btnPostMode")
                                        Dim tabs As TabControl = main.ctlMainMarkerSetSelector.MarkerSetTabs
                                        tabs.SelectedIndex = 1
                                        tabs.SelectedIndex = 0
                                        Click(main.PPToolStrip, "tsbCreateTemplate")
                                        Dim popup As Form = Shown(Of coRTex.CreateTemplatePopup)()
                                        seen.Add("CreateTemplate=" & (popup IsNot Nothing) & "," & If(popup Is Nothing, "", Find(popup, "Name_MyTextEdit").Text))
                                        If popup IsNot Nothing Then popup.Hide()
                                    End Sub)

        ' Event Definer: a user, a threshold and the gait events added and a cycle (the type column
        ' of the rows), then named in the editor as Add Cycle leaves it (the names of the rows
        ' selected), the threshold row selected (the rows of its properties that open an editor),
        ' then the first row and the cycle's selected and removed (the type column of the rows).
        Job(seen, "EventDefiner", Sub()
                                      Dim definer As Form = Opens(Item(main, "mnuEventDefiner"), Nothing, Nothing)
                                      For Each add As String In {"btnAddUserEvent", "btnAddThresholdEvent", "btnAddGaitEvents", "btnAddCycle"}
                                          Dim button As Object = definer.GetType().GetProperty(add, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(definer)
                                          button.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
                                      Next
                                      Dim grid As DataGridView = CType(Find(Find(definer, "m_EventGrid"), "Grid"), DataGridView)
                                      Dim rows As Func(Of String) = Function() String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Tag.TypeString)))
                                      seen.Add("EventDefiner=" & rows())
                                      Dim editor As PropertyGrid = CType(Find(definer, "m_Editor"), PropertyGrid)
                                      ' With more than one row selected, the editor selects its category.
                                      Dim shown As GridItem = If(editor.SelectedGridItem.GridItemType = GridItemType.Category, editor.SelectedGridItem, editor.SelectedGridItem.Parent)
                                      Dim name As GridItem = shown.GridItems.Cast(Of GridItem)().First(Function(p) p.Label = "Name")
                                      name.PropertyDescriptor.SetValue(editor.SelectedObject, "stride")
                                      seen.Add("CycleNamed=" & String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Selected).Select(Function(r) r.Tag.ToString())))
                                      grid.ClearSelection()
                                      grid.Rows(1).Selected = True
                                      Dim props As IEnumerable(Of GridItem) = editor.SelectedGridItem.Parent.GridItems.Cast(Of GridItem)()
                                      seen.Add("EventEditors=" & String.Join(",", props.Where(Function(p) p.PropertyDescriptor.GetEditor(GetType(Drawing.Design.UITypeEditor)) IsNot Nothing).Select(Function(p) p.Label)))
                                      grid.ClearSelection()
                                      grid.Rows(0).Selected = True
                                      grid.Rows(8).Selected = True
                                      Press(Find(definer, "btnRemove"))
                                      seen.Add("EventRemoved=" & rows())
                                      definer.Close()
                                  End Sub)

        ' Event Definer opened again: the threshold event's Data Variable row, its Edit button, then
        ' Virtual Markers, Position selected as it comes (the main set, X); the row's value then, and
        ' after the Event Definer is closed and opened once more.
        Job(seen, "EventVariable", Sub()
                                       Dim definer As Form = Opens(Item(main, "mnuEventDefiner"), Nothing, Nothing)
                                       Dim variable As Func(Of GridItem) = Function()
                                                                               Dim grid As DataGridView = CType(Find(Find(definer, "m_EventGrid"), "Grid"), DataGridView)
                                                                               grid.ClearSelection()
                                                                               grid.Rows(0).Selected = True
                                                                               Dim editor As PropertyGrid = CType(Find(definer, "m_Editor"), PropertyGrid)
                                                                               Return editor.SelectedGridItem.Parent.GridItems.Cast(Of GridItem)().First(Function(p) p.Label = "Data Variable")
                                                                           End Function
                                       Dim row As GridItem = variable()
                                       WhenShown(Function(f) TypeOf f Is coRTex.DataVariableEditor, Sub(dialog) Press(Find(Find(dialog, "m_VirtualMarkerPositionSelector"), "btnSelect")))
                                       CType(row.PropertyDescriptor.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor).EditValue(CType(row, ITypeDescriptorContext), New DropDown With {.Opened = Sub(control) Press(Find(control, "btnEdit"))}, row.Value)
                                       Dim chosen As String = CStr(variable().Value)
                                       definer.Close()
                                       definer = Opens(Item(main, "mnuEventDefiner"), Nothing, Nothing)
                                       seen.Add("EventVariable=" & chosen & "|" & CStr(variable().Value))
                                       definer.Close()
                                   End Sub)
        s_Job = "After"
    End Sub

    ' The drop-down a property grid opens on a row with an editor control: Opened does what the
    ' user does in it (such as clicking the control's Edit button).
    Private Class DropDown
        Implements IServiceProvider, Windows.Forms.Design.IWindowsFormsEditorService
        Public Opened As Action(Of Control)

        Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
            Return If(serviceType Is GetType(Windows.Forms.Design.IWindowsFormsEditorService), Me, Nothing)
        End Function

        Public Sub DropDownControl(control As Control) Implements Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl
            Opened(control)
        End Sub

        Public Sub CloseDropDown() Implements Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown
        End Sub

        Public Function ShowDialog(dialog As Form) As DialogResult Implements Windows.Forms.Design.IWindowsFormsEditorService.ShowDialog
            Return dialog.ShowDialog()
        End Function
    End Class

End Class
