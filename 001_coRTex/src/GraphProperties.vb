' Provides the graph layout window, which shows pages, graphs and series of the user graphs as a
' three-level tree, edits the selected items in a property grid, and loads, saves, prints and
' exports graph definitions. Tree selection and context-menu actions write page, graph and series
' indices into the UserGraphs module, and each structural change rebuilds the tree from that
' module's counts. Subscriptions made in the constructor recompile page scripts when a script file
' is saved and, when the capture changes, run the current page's script for every frame of each
' additional post capture and of the main one. The active page object kept by the tree rebuild
' supplies orientation, placement and script name for printing.
Option Compare Text

Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevComponents.AdvTree

Class GraphProperties
    Inherits SmartForm

    ''' <summary>
    ''' Page and graph tree nodes and the page and graph objects that match the module's current
    ''' indices; set during RefreshObjectTree and read when printing and after property edits.
    ''' </summary>
    Private m_ActivePageNode As Node
    Private m_ActiveGraphNode As Node
    Private m_ActiveGraphPage As UserGraphPage
    Private m_ActiveGraph As UserGraph

    Private m_bNeedRefresh As Boolean = False
    ''' <summary>
    ''' Page, graph and series indices of the current tree selection, set by the selection and
    ''' right-click handlers and used as positions by the insert and delete menu commands; -1 means
    ''' nothing at that level.
    ''' </summary>
    Private m_iSelectedPage As Integer
    Private m_iSelectedGraph As Integer
    Private m_iSelectedSeries As Integer

    ''' <summary>
    ''' Declared WithEvents so that document_QueryPageSettings and document_PrintPage run for each
    ''' print of this document.
    ''' </summary>
    Private WithEvents m_DocToPrint As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument
    Private m_PrintLeftMargin As Integer
    Private m_PrintTopMargin As Integer

    ''' <summary>
    ''' Full path of the loaded or last saved .graphs file; an empty string means no file, which
    ''' makes Save fall through to the Save As dialog.
    ''' </summary>
    Public m_DescFilename As String = ""

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' A saved script file triggers a recompile check on every page, and a capture change
        ' reruns the current page's script over the frames.
        coRTex.Events.SkyScriptSavedSubscribe(AddressOf CheckForRecompile)
        coRTex.Events.CaptureChangedSubscribe(AddressOf RunDataScript_Post)

        ' Properties named "Variable" in the grid are edited with a data-variable editor bound to
        ' a series editing context.
        Dim propertySettings As DevComponents.DotNetBar.PropertySettings = New DevComponents.DotNetBar.PropertySettings("Variable")
        propertySettings.ValueEditor = New DataVariablePropertyEditor(New GraphSeriesDataVariableEditingContext)
        PropertyGrid1.PropertySettings.Add(propertySettings)
    End Sub

    ''' <summary>
    ''' Registers the script file named by each page's "ScriptFile" property; called after a layout
    ''' is loaded so every page has its script available.
    ''' </summary>
    Sub RegisterScripts()
        Dim iCount As Integer = UserGraphs_GetNumberOfGraphPages()

        Dim iPage As Integer
        Dim vRetVal As Object = Nothing

        For iPage = 0 To iCount - 1
            UserGraphs_GetGraphPageProperty(iPage, "ScriptFile", vRetVal)
            ScriptInterop.RegisterScript(CStr(vRetVal))
        Next
    End Sub

    ''' <summary>
    ''' For each page, asks whether that page's script must be rebuilt because of the saved file
    ''' sFilename, re-registers it if so, and requests a graph redraw only when the rebuilt page is
    ''' the current one.
    ''' </summary>
    Sub CheckForRecompile(sFilename As String)
        Dim iCount As Integer = UserGraphs_GetNumberOfGraphPages()

        Dim iPage As Integer
        Dim vRetVal As Object = Nothing

        For iPage = 0 To iCount - 1
            UserGraphs_GetGraphPageProperty(iPage, "ScriptFile", vRetVal)
            Dim sScriptFile As String = CStr(vRetVal)

            Dim bCheck As Boolean = ScriptInterop.CheckIfScriptShouldBeReCompiled(sScriptFile, sFilename)
            If bCheck Then
                CompileScript(sScriptFile)

                If iPage = UserGraphs_GetPageIndex() Then
                    MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS)
                End If
            End If
        Next
    End Sub

    Sub CompileScript(sFullFilename As String)
        ScriptInterop.RegisterScript(sFullFilename)
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to run, meaning no script or a script that already has
    ''' compile or run-time errors, and after a clean run of "Main"; returns False on a new run-time
    ''' error or an exception, whose message goes to the status bar.
    ''' </summary>
    Private Function RunScript(ByRef Script As SkyScript) As Boolean
        Try
            ' The sky form is initialized before every attempt, including those that return
            ' without executing.
            frmSky.SkyForm_Initialize()

            If Script Is Nothing OrElse Script.HasCompileErrors() OrElse Script.HaveRuntimeError() Then
                Return True
            End If

            Script.Execute("Main", Nothing, False)

            If Script.HaveRuntimeError() Then Return False

            Return True

        Catch ex As Exception
            SetStatusBarText("Error callback: " & ex.Message, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the current page's script once per frame, for each additional post capture in turn and
    ''' then for the main capture, and records compile, run-time or missing-file errors on the page.
    ''' The program mode is set for the run and reset to -1 in Finally on every exit path, including
    ''' the early exit for no current page.
    ''' </summary>
    Sub RunDataScript_Post()
        GetData_SetProgramMode(2)  '2 = PROGRAM_MODE_DATASCRIPT
        Try
            If g_ProgramMode <> 1 Then  '1 = PROGRAM_MODE_DATA

                Dim index As Integer = UserGraphs_GetPageIndex()
                If index = -1 Then Exit Sub

                Dim vRetVal As Object = Nothing
                UserGraphs_GetGraphPageProperty(index, "ScriptFile", vRetVal)
                ' The page's allocated space is refreshed before any frames are computed.
                UserGraphs_RefreshAllocatedSpace(index)

                Dim sScriptFile As String = vRetVal.ToString
                Dim TheScript As SkyScript = ScriptInterop.GetScript(sScriptFile)
                Dim bIsRealTime As Boolean = CBool(IsRealTime())
                'extend functionality of the UserGraphs to Orion Additional Captures
                Dim Orion_Additional_Capture_Count As Integer = Orion_AdditionalCapture_Count(CAP_POST)
                ' The loop runs one pass more than there are additional captures: with a count of
                ' 2, passes 0 and 1 activate captures by handle and pass 2 activates Nothing, so
                ' the last pass works on the main capture.
                For i = 0 To Orion_Additional_Capture_Count
                    If i = Orion_Additional_Capture_Count Then
                        Orion_AdditionalCapture_SetAsActive(Nothing)
                    Else
                        Dim handle As IntPtr = Orion_AdditionalCapture_GetHandle(CAP_POST, i)
                        Orion_AdditionalCapture_SetAsActive(handle)
                    End If
                    'Reset the variables
                    GetData_Reset()
                    Dim iLowFrame As Integer = UserGraphs_GetLowFrame()
                    Dim iHighFrame As Integer = UserGraphs_GetHighFrame()
                    ' Both frame bounds are inclusive; for each frame the frame is set and its
                    ' data variables computed before the script runs, so the script sees that
                    ' frame's values.
                    For iFrame As Integer = iLowFrame To iHighFrame
                        UserGraphs_SetFrame_Post(iFrame, True)
                        UserGraphs_CalculateDataVariables_Post(iFrame)
                        RunScript(TheScript)
                    Next iFrame

                    ' A missing script is reported as an error only when a file name was given; a
                    ' page with an empty script file name gets no error.
                    If TheScript Is Nothing AndAlso Not sScriptFile Is Nothing AndAlso sScriptFile <> "" Then
                        UserGraphs_SetError(index, "[File not found: " + sScriptFile + "]")
                    End If

                    If Not TheScript Is Nothing Then
                        If TheScript.HasCompileErrors Then
                            UserGraphs_SetError(index, "[Script compile error(s)]")
                        End If

                        If TheScript.HaveRuntimeError Then
                            UserGraphs_SetError(index, "[Script run-time error(s)]")
                        End If
                    End If
                Next i
            End If

        Catch vException As Exception

        Finally
            GetData_SetProgramMode(-1)
        End Try

    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        Me.RefreshMe()
    End Sub

    ''' <summary>
    ''' Reloads the draw-cycles check box, the window title and the tree from the UserGraphs module.
    ''' </summary>
    Sub RefreshMe()
        CB_DrawCycles.Checked = UserGraphs_GetDrawCycles()
        RefreshTitle()
        RefreshObjectTree()
    End Sub

    Sub RefreshTitle()
        ' With no file loaded the title is the fixed "Graph Layout"; otherwise it is built from
        ' m_DescFilename by Filename_GetName and Filename_RemoveSuffix.
        If m_DescFilename = "" Then
            Me.Text = "Graph Layout"
        Else
            Dim sb As New System.Text.StringBuilder(256)
            Filename_GetName(m_DescFilename, sb)
            Filename_RemoveSuffix(sb)
            Me.Text = sb.ToString
        End If
    End Sub

    ''' <summary>
    ''' Keeps the tree in step with the module when the current page changes elsewhere: a page count
    ''' that differs from the number of top-level nodes triggers a full rebuild, and a new page
    ''' index moves the tree selection and requests a redraw.
    ''' </summary>
    Sub GraphPageChanged()
        If UserGraphs_GetNumberOfGraphPages <> TreeView1.Nodes.Count Then
            Me.RefreshMe() ' number of pages has changed
        End If

        If UserGraphs_GetPageIndex() = m_iSelectedPage Then
            Exit Sub ' no change in selection
        End If

        m_iSelectedPage = UserGraphs_GetPageIndex()
        ' Index -1 means no current page, so the tree selection is cleared.
        If m_iSelectedPage = -1 Then
            TreeView1.SelectedNode = Nothing
        Else
            TreeView1.SelectedNode = TreeView1.Nodes(m_iSelectedPage)
        End If

        MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS) ' screens.Graphics
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the module and reselects the current page or graph. The hidden
    ''' window is skipped; VisibleChanged rebuilds when it is shown again.
    ''' </summary>
    Private Sub RefreshObjectTree()
        If Not Me.Visible Then
            Exit Sub
        End If

        Dim iCurrentPage As Integer
        Dim iCurrentGraph As Integer

        iCurrentPage = UserGraphs_GetPageIndex()
        iCurrentGraph = UserGraphs_GetGraphIndex()

        TreeView1.Nodes.Clear()

        Dim ParentNode As Node = Nothing
        m_ActivePageNode = Nothing
        m_ActiveGraphPage = Nothing

        ' --------------------------------------------------
        ' page
        ' --------------------------------------------------
        Dim iPageCount As Integer = UserGraphs_GetNumberOfGraphPages()
        For iPage As Integer = 0 To iPageCount - 1
            ' Points property reads at this page so the graph and series counts below, and the
            ' page object, belong to it; the current page is restored after the loop.
            UserGraphs_SetPageForGetProperty(iPage)

            Dim bIsActivePage As Boolean = False
            Dim GraphPage As New UserGraphPage(iPage)
            ParentNode = AddObjectToTree(GraphPage)
            If iPage = iCurrentPage Then
                m_iSelectedPage = iPage
                m_ActivePageNode = ParentNode
                m_ActiveGraphPage = GraphPage
                bIsActivePage = True
            End If

            ' --------------------------------------------------
            ' graph
            ' --------------------------------------------------
            Dim iGraphCount As Integer = UserGraphs_GetNumberOfGraphs()
            For iGraph As Integer = 0 To iGraphCount - 1
                Dim Graph As New UserGraph(iGraph)
                Dim GraphNode As Node = AddObjectToTree(Graph, ParentNode)

                ' --------------------------------------------------
                ' series
                ' --------------------------------------------------
                Dim iSeriesCount As Integer = UserGraphs_GetNumberOfSeries(iGraph)
                For i As Integer = 0 To iSeriesCount - 1
                    Dim Series As New GraphSeries(iGraph, i)
                    AddObjectToTree(Series, GraphNode)
                Next

                ' Only the graph whose index matches the current graph index on the current page
                ' is selected and shown in the grid.
                If bIsActivePage Then
                    If iGraph = iCurrentGraph Then
                        m_ActiveGraphNode = GraphNode
                        TreeView1.SelectedNode = GraphNode
                        PropertyGrid1.SelectedObject = Graph
                    End If
                End If
            Next
        Next

        ' With no current graph the page node and page object are selected instead.
        If iCurrentGraph = -1 Then
            TreeView1.SelectedNode = m_ActivePageNode
            PropertyGrid1.SelectedObject = m_ActiveGraphPage
        End If

        UserGraphs_SetPageForGetProperty(iCurrentPage)

        If m_ActivePageNode IsNot Nothing Then
            m_ActivePageNode.Expand()
        End If

        If m_ActiveGraphNode IsNot Nothing Then
            m_ActiveGraphNode.Expand()
        End If

        MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS)
    End Sub

    ''' <summary>
    ''' Adds a node for a page, graph or series under parentNode, or at the top when parentNode is
    ''' Nothing, storing the object in Tag for the handlers. The image follows the depth: no parent
    ''' gives 0, a parent at level 0 gives 1, a parent at level 1 gives 2.
    ''' </summary>
    Private Function AddObjectToTree(
            GObject As GraphObject,
            Optional parentNode As Node = Nothing) As Node

        Dim Nodes As NodeCollection = Nothing
        Dim iImageIndex As Integer

        If IsNothing(parentNode) Then
            Nodes = TreeView1.Nodes
            iImageIndex = 0
        Else
            iImageIndex = IIf(parentNode.Level = 0, 1, 2)
            Nodes = parentNode.Nodes
        End If

        Dim theNewNode As New DevComponents.AdvTree.Node(CStr(GObject.ID))
        theNewNode.FullRowBackground = True
        theNewNode.Editable = True
        theNewNode.Name = GObject.ToString
        theNewNode.Text = GObject.ToString
        theNewNode.Tag = GObject
        theNewNode.ImageIndex = iImageIndex

        Nodes.Add(theNewNode)

        Return theNewNode
    End Function

    Private Sub TreeView1_AfterNodeDeselect(sender As Object, e As AdvTreeNodeEventArgs) Handles TreeView1.AfterNodeDeselect

        ' Only a page deselect is passed to the module; graph and series deselects change nothing.
        Select Case e.Node.Level
            Case 0 ' page
                m_iSelectedPage = e.Node.Index
                UserGraphs_DeSelectPage(m_iSelectedPage)
            Case 1 ' graph
            Case 2 ' series
        End Select
    End Sub

    ''' <summary>
    ''' Translates the selected node's level into page, graph and series indices for the module,
    ''' walking up Parent for deeper nodes, then shows every selected node's object in the property
    ''' grid at once.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As AdvTreeNodeEventArgs) _
            Handles TreeView1.AfterNodeSelect

        Select Case e.Node.Level
            Case 0 ' this is a page node
                m_iSelectedPage = e.Node.Index
                ' Selecting a page clears graph and series, so later graph commands act with index
                ' -1.
                m_iSelectedGraph = -1
                m_iSelectedSeries = -1
                UserGraphs_SetPageIndex(m_iSelectedPage)
                UserGraphs_SetGraphIndex(-1)
                UserGraphs_SelectPage(m_iSelectedPage)

            Case 1 ' this is a graph node
                m_iSelectedPage = e.Node.Parent.Index
                m_iSelectedGraph = e.Node.Index
                UserGraphs_SetPageIndex(m_iSelectedPage)
                UserGraphs_SetGraphIndex(m_iSelectedGraph)

            Case 2 ' this is a series node
                m_iSelectedPage = e.Node.Parent.Parent.Index
                m_iSelectedGraph = e.Node.Parent.Index
                m_iSelectedSeries = e.Node.Index
                UserGraphs_SetPageIndex(m_iSelectedPage)
                UserGraphs_SetGraphIndex(e.Node.Parent.Index)
        End Select

        ' The grid receives all selected objects, allowing several items to be edited together; an
        ' empty selection clears it.
        Dim Count As Integer = TreeView1.SelectedNodes.Count
        If (Count = 0) Then
            PropertyGrid1.SelectedObjects = Nothing
        Else
            Dim RunningList(Count - 1) As GraphObject
            For i As Integer = 0 To Count - 1
                RunningList(i) = TreeView1.SelectedNodes(i).Tag
            Next
            PropertyGrid1.SelectedObjects = RunningList
        End If

    End Sub

    Private Sub PropertyGrid1_PropertyValueChanged(o As Object, e As System.ComponentModel.PropertyChangedEventArgs) _
            Handles PropertyGrid1.PropertyValueChanged

        ' The page object raises m_bRefreshTheTree when an edited property changes the tree's
        ' structure; the tree is rebuilt and the flag lowered before the redraw.
        If m_ActiveGraphPage.m_bRefreshTheTree Then
            RefreshMe()
            m_ActiveGraphPage.m_bRefreshTheTree = False
        End If

        UserGraphs_Redraw()
    End Sub

    ''' <summary>
    ''' Shows the open dialog for a .graphs file, loads it, rebuilds the tree, registers every
    ''' page's script and redraws the graphs; cancel leaves everything as it was.
    ''' </summary>
    Private Sub ButtonLoadLayout_Click(
            sender As Object,
            e As EventArgs)

        OpenFileDialog1.Title = "Load Your Graph Definition"
        OpenFileDialog1.Filter = "Graph Definition Files (*.graphs)|*.graphs"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.DefaultExt = ".graphs"
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.RestoreDirectory = True

        ' The default name or no name starts the dialog in the user Graphs folder; otherwise it
        ' starts in the file's own folder.
        If m_DescFilename = "UserGraphs.graphs" OrElse StrLen(m_DescFilename) = 0 Then
            OpenFileDialog1.InitialDirectory = g_UserFilesDir & "\Graphs"
            OpenFileDialog1.FileName = m_DescFilename
        Else
            Try
                OpenFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(m_DescFilename)
                OpenFileDialog1.FileName = IO.Path.GetFileName(m_DescFilename)
            Catch
                OpenFileDialog1.InitialDirectory = g_UserFilesDir & "\Graphs"
                OpenFileDialog1.FileName = m_DescFilename
            End Try
        End If

        OpenFileDialog1.FileName = m_DescFilename

        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        UserGraphs_Load(OpenFileDialog1.FileName)

        m_DescFilename = OpenFileDialog1.FileName
        RefreshMe()

        RegisterScripts()

        MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)
    End Sub

    ''' <summary>
    ''' Shows the save dialog for a .graphs file and saves the layout, then makes the chosen file
    ''' the current one and updates the title. Cancel, an empty name or a read-only existing file
    ''' saves nothing.
    ''' </summary>
    Private Sub ButtonSaveLayout_Click(
            sender As Object,
            e As EventArgs)

        SaveFileDialog1.Title = "Save Your Graph Definition"
        SaveFileDialog1.Filter = "Graph Definition Files (*.graphs)|*.graphs"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = ".graphs"
        SaveFileDialog1.RestoreDirectory = True

        If m_DescFilename = "UserGraphs.graphs" OrElse StrLen(m_DescFilename) = 0 Then
            SaveFileDialog1.InitialDirectory = g_UserFilesDir & "\Graphs"
            SaveFileDialog1.FileName = m_DescFilename
        Else
            Try
                SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(m_DescFilename)
                SaveFileDialog1.FileName = IO.Path.GetFileName(m_DescFilename)
            Catch
                SaveFileDialog1.InitialDirectory = g_UserFilesDir & "\Graphs"
                SaveFileDialog1.FileName = m_DescFilename
            End Try
        End If


        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        If result = DialogResult.Cancel Then
            Exit Sub
        End If

        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If

        If FileIsReadonly(SaveFileDialog1.FileName) Then
            MsgBox("Not saved because the existing file is ReadOnly!", vbCritical, Nothing)
            Exit Sub
        End If

        UserGraphs_Save(SaveFileDialog1.FileName)
        m_DescFilename = SaveFileDialog1.FileName
        RefreshTitle()
    End Sub

    Private Sub GraphProperties_VisibleChanged(
            sender As Object,
            e As EventArgs) _
            Handles Me.VisibleChanged

        ' Showing the window rebuilds it from the module; hiding it sets the module's graph index
        ' to -1.
        If Me.Visible Then
            RefreshMe()
            Exit Sub
        End If

        ' no graph index is seleced when this form isn't open
        UserGraphs_SetGraphIndex(-1)
    End Sub

    ''' <summary>
    ''' Prints the current page after the print dialog is confirmed; the smart forms are minimized
    ''' and pending window messages processed first, then restored whether or not printing happened.
    ''' </summary>
    Sub PrintGraphPage()

        MainForm.MinimizeAllSmartForms()
        Application.DoEvents()

        Dim ResultNoPreview As DialogResult
        PrintDialog1.Document = m_DocToPrint
        ResultNoPreview = PrintDialog1.ShowDialog(Me)
        If ResultNoPreview = DialogResult.OK Then
            m_DocToPrint.Print()
        End If
        MainForm.RestoreAllSmartForms()
    End Sub

    ''' <summary>
    ''' Same as PrintGraphPage but prints straight away without a dialog.
    ''' </summary>
    Sub PrintGraphPage2()
        MainForm.MinimizeAllSmartForms()
        Application.DoEvents()
        m_DocToPrint.Print()
        MainForm.RestoreAllSmartForms()
    End Sub

    Private Sub document_QueryPageSettings(
        ByVal sender As Object,
        ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles m_DocToPrint.QueryPageSettings

        ' Orientation comes from the active page; the margin sums stored here add the printer's
        ' hard margin, scaled by 100, to the page margin.
        If m_ActiveGraphPage.PrintOrientation = ePrintOrientation.Landscape Then
            e.PageSettings.Landscape = True
        Else
            e.PageSettings.Landscape = False
        End If

        m_PrintLeftMargin = CInt(100 * e.PageSettings.HardMarginX) + e.PageSettings.Margins.Left
        m_PrintTopMargin = CInt(100 * e.PageSettings.HardMarginY) + e.PageSettings.Margins.Top
    End Sub

    Private Sub document_PrintPage(
        ByVal sender As Object,
        ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_DocToPrint.PrintPage

        ' The page image is written to a file named after the page's script file in the user
        ' Graphs folder and read back; Using disposes the image, which frees the file for the next
        ' print.
        Dim sFilename As String = g_UserFilesDir & "\Graphs\" & IO.Path.GetFileName(m_ActiveGraphPage.ScriptFile) & "_PrintImage.bmp"
        UserGraphs_SaveImage(sFilename)

        Using bm As Image = Image.FromFile(sFilename)

            ' Print graphics default to hundredths of an inch, so scaling by 100 treats the page's
            ' print values as inches: a PrintLeft of 2 places the image 200 units from the left.
            e.Graphics.DrawImage(
                bm,
                100 * m_ActiveGraphPage.PrintLeft,
                100 * m_ActiveGraphPage.PrintTop,
                100 * m_ActiveGraphPage.PrintWidth,
                100 * m_ActiveGraphPage.PrintHeight)
        End Using
    End Sub

    Private Sub TreeView1_BeforeCellEdit(sender As Object, e As CellEditEventArgs) Handles TreeView1.BeforeCellEdit
        ' Keyboard focus is taken while a node name is edited and released when the edit ends.
        GetKeyboardFocus(TreeView1)
    End Sub

    ''' <summary>
    ''' Writes the edited node name back to the module by level: page names go through the page
    ''' property call, graph names use the node index, and series names use the graph index stored
    ''' in the series object. Any other level cancels the edit.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(sender As Object, e As CellEditEventArgs) Handles TreeView1.AfterCellEdit
        ReleaseKeyboardFocus()

        If e.IsUserCanceled Then Exit Sub
        Dim node As Node = e.Cell.Parent

        If node.Level = 0 Then ' this is a page node
            UserGraphs_SetProperty("Name", e.NewText)
        ElseIf node.Level = 1 Then ' this is a graph node
            UserGraphs_SetGraphProperty(node.Index, "Name", e.NewText)
            ' The grid is refreshed so its Name row shows the new graph name.
            RefreshPropertyGrid()
        ElseIf node.Level = 2 Then ' this is a series node
            Dim GraphSeries As GraphSeries = node.Tag
            UserGraphs_SetSeriesProperty(GraphSeries.m_iGraph, node.Index, "Name", e.NewText)
        Else
            e.Cancel = True
        End If

        MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS)
    End Sub

    Private Sub CalcNormalRange_Button_Click(sender As Object, e As EventArgs)
        SetStatusBarText("Calculate Normal Range", True)
        UserGraphs_ExtendNormalRange()
    End Sub

    ''' <summary>
    ''' On a series node, records its series index and parent graph index before the context menu
    ''' opens; other levels leave the fields unchanged.
    ''' </summary>
    Private Sub SetSelectedNode(ByRef node As Node)
        If node.Level = 2 Then
            m_iSelectedSeries = node.Index
            m_iSelectedGraph = node.Parent.Index
        End If
    End Sub

    Private Sub mnuLoadGraphsFile_Click(sender As Object, e As EventArgs) Handles mnuLoadGraphsFile.Click
        ButtonLoadLayout_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Saves to the current file without a dialog; with no current file it runs the Save As path,
    ''' and a read-only file is refused with a message.
    ''' </summary>
    Sub mnuSaveGraphsFile_Click(sender As Object, e As EventArgs) Handles mnuSaveGraphsFile.Click
        If StrLen(m_DescFilename) = 0 Then
            ButtonSaveLayout_Click(Nothing, Nothing)
            Exit Sub
        End If
        If FileIsReadonly(m_DescFilename) Then
            MsgBox("Not saved because the existing file is ReadOnly!", vbCritical, Nothing)
            Exit Sub
        End If
        UserGraphs_Save(m_DescFilename)
    End Sub

    Private Sub mnuSaveGraphsFileAs_Click(sender As Object, e As EventArgs) Handles mnuSaveGraphsFileAs.Click
        ButtonSaveLayout_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuCloseGraphsFile_Click(sender As Object, e As EventArgs) Handles mnuCloseGraphsFile.Click
        ' Clearing the module also forgets the file name, so the next Save asks for one.
        UserGraphs_Clear()
        m_DescFilename = ""
        Me.RefreshMe()
    End Sub

    Private Sub mnuClearAllPages_Click(sender As Object, e As EventArgs) Handles mnuClearAllPages.Click
        If MsgBox(
                "Okay to remove all the graph pages?",
                vbOKCancel, Nothing) = vbOK Then
            UserGraphs_Clear()
            m_DescFilename = ""
            Me.RefreshMe()
        End If
    End Sub

    Private Sub mnuCreateOrExtendNormalRange_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuCreateOrExtendNormalRange.Click

        SetStatusBarText("Calculate Normal Range", True)
        UserGraphs_ExtendNormalRangeForAllSelectedPages()
    End Sub

    Private Sub mnuInsertSeries_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuInsertSeries.Click

        ' Inserts at the selected series position of the selected graph; Add Series passes -1 as
        ' the position instead.
        UserGraphs_InsertSeries(m_iSelectedGraph, m_iSelectedSeries)
        RefreshObjectTree()
    End Sub

    Private Sub mnuAddSeries_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuAddSeries.Click

        UserGraphs_InsertSeries(m_iSelectedGraph, -1)
        RefreshMe()
    End Sub

    Private Sub mnuDeleteSeries_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuDeleteSeries.Click

        ' The series index is reset to -1 after deletion because the deleted position no longer
        ' names the same series.
        UserGraphs_DeleteSeries(m_iSelectedGraph, m_iSelectedSeries)
        m_iSelectedSeries = -1
        RefreshObjectTree()
    End Sub

    Private Sub mnuInsertGraph_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuInsertGraph.Click

        UserGraphs_InsertGraph(m_iSelectedGraph)
        RefreshMe()
    End Sub

    Private Sub mnuAddGraph_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuAddGraph.Click

        UserGraphs_InsertGraph(-1)
        RefreshMe()
    End Sub

    Private Sub mnuDeleteGraph_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuDeleteGraph.Click

        ' After a graph is deleted the module's graph index is set to -1 before the rebuild, so no
        ' stale graph is reselected.
        UserGraphs_DeleteGraph(m_iSelectedGraph)
        UserGraphs_SetGraphIndex(-1)
        RefreshMe()
    End Sub

    Private Sub mnuInsertPage_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuInsertPage.Click

        UserGraphs_InsertPage()
        RefreshMe()
    End Sub

    Private Sub mnuAddPage_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuAddPage.Click

        UserGraphs_AddPage()
    End Sub

    Private Sub mnuDeletePage_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuDeletePage.Click

        UserGraphs_DeletePage()
        ' Removing the last page also forgets the file name, so a later Save asks for a new one.
        If UserGraphs_GetNumberOfGraphPages() = 0 Then
            m_DescFilename = ""
        End If
        Me.RefreshMe()
    End Sub

    Private Sub mnuPrintGraphImage_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuPrintGraphImage.Click

        PrintGraphPage()
    End Sub

    ''' <summary>
    ''' Saves graph data for the whole data or, with bSelectedRange True, only the selected range,
    ''' to a file chosen in a dialog that starts in the current directory; a failure is shown in a
    ''' message box instead of propagating.
    ''' </summary>
    Sub SaveGraphData(bSelectedRange As Boolean)

        If bSelectedRange Then
            SaveFileDialog1.Title = "Save Graph Data - Selected Range"
        Else
            SaveFileDialog1.Title = "Save Graph Data"
        End If
        SaveFileDialog1.Filter = "Data File (*.data)|*.data"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = ".data"
        SaveFileDialog1.FileName = "UserGraphs.data"
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.InitialDirectory = CurDir()
        SaveFileDialog1.RestoreDirectory = True

        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        If result = DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            UserGraphs_SaveData(SaveFileDialog1.FileName, bSelectedRange)
        Catch ex As Exception
            MsgBox("Graph data not saved: " & ex.Message, vbCritical, Nothing)
        End Try
    End Sub

    Private Sub mnuSaveGraphImage_Click(
            sender As Object,
            e As EventArgs) _
            Handles mnuSaveGraphImage.Click

        SaveFileDialog1.Title = "Save Graph Image"
        SaveFileDialog1.Filter = "Image File (*.bmp)|*.bmp"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = ".bmp"
        SaveFileDialog1.FileName = "UserGraphs.bmp"
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.InitialDirectory = CurDir()
        SaveFileDialog1.RestoreDirectory = True

        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        If result = DialogResult.Cancel Then
            Exit Sub
        End If

        SaveGraphImage(SaveFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Writes the graph image to strFilename with the smart forms minimized and messages processed
    ''' first; the forms are restored in Finally even if saving throws.
    ''' </summary>
    Sub SaveGraphImage(strFilename As String)
        Try
            MainForm.MinimizeAllSmartForms()
            Application.DoEvents()
            UserGraphs_SaveImage(strFilename)
        Catch ex As Exception
            MsgBox("Graph image not saved: " & ex.Message, vbCritical, Nothing)
        Finally
            MainForm.RestoreAllSmartForms()
        End Try
    End Sub

    Private Sub CB_DrawCycles_Click(sender As Object, e As EventArgs) Handles CB_DrawCycles.Click
        ' The check box state is stored as the "DrawCycles" flag of the graph presentation, with
        ' "UI" as the source.
        m_LayoutManager.SetFlagValue(TYPE_PRESENTATION_GRAPHS, "DrawCycles", CB_DrawCycles.Checked, "UI")
    End Sub

    Private Sub mnuSaveGraphData_Click(sender As Object, e As EventArgs) Handles mnuSaveGraphData.Click
        SaveGraphData(False)
    End Sub

    Private Sub mnuSaveGraphDataSelectedRange_Click(sender As Object, e As EventArgs) Handles mnuSaveGraphDataSelectedRange.Click
        SaveGraphData(True)
    End Sub

    Private Sub mnuAddPage2_Click(sender As Object, e As EventArgs) Handles mnuAddPage2.Click
        UserGraphs_AddPage()
    End Sub

    Private Sub XY_Graphs_Button_Click(sender As Object, e As EventArgs) Handles XY_Graphs_Button.Click
        ' The XY graph data is initialized before the series-versus-series form is loaded or
        ' brought forward.
        UserGraphs_XY_Init()
        SeriesVsSeriesGraph_Form.LoadOrPop(Nothing)
    End Sub

    Function GetSelectedObject() As Object
        Return PropertyGrid1.SelectedObject
    End Function

    Sub RefreshPropertyGrid()
        ' Assigns the grid's current object back to itself so it shows values changed outside the
        ' grid.
        PropertyGrid1.SelectedObject = PropertyGrid1.SelectedObject
    End Sub

    ''' <summary>
    ''' A right click on empty space clears the selection and shows the pages menu; on a node it
    ''' records the series indices, selects the node, which runs AfterSelect and updates the module,
    ''' and opens the menu for that node's level.
    ''' </summary>
    Private Sub TreeView1_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseUp
        Dim node As Node = TreeView1.GetNodeAt(e.Location)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If node Is Nothing Then
                TreeView1.SelectedNode = Nothing
                Menu_Pages.Show(CType(sender, Control), e.X, e.Y)
                Exit Sub
            End If

            SetSelectedNode(node)

            Select Case node.Level
                Case 0 ' page
                    Dim Page As UserGraphPage = CType(node.Tag, UserGraphPage)
                    TreeView1.SelectedNode = node
                    Menu_Page.Show(CType(sender, Control), e.X, e.Y)
                Case 1 ' graph
                    Dim Graph As UserGraph = CType(node.Tag, UserGraph)
                    TreeView1.SelectedNode = node
                    Menu_Graph.Show(CType(sender, Control), e.X, e.Y)
                Case 2 ' series
                    Dim Series As GraphSeries = CType(node.Tag, GraphSeries)
                    TreeView1.SelectedNode = node
                    Menu_Series.Show(CType(sender, Control), e.X, e.Y)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Disables loading, closing and every tree context menu; Thaw enables exactly the same items
    ''' again, so the two are used as a pair.
    ''' </summary>
    Sub Freeze()
        mnuLoadGraphsFile.Enabled = False
        mnuCloseGraphsFile.Enabled = False
        Menu_Pages.Enabled = False
        Menu_Page.Enabled = False
        Menu_Graph.Enabled = False
        Menu_Series.Enabled = False
    End Sub

    Sub Thaw()
        mnuLoadGraphsFile.Enabled = True
        mnuCloseGraphsFile.Enabled = True
        Menu_Pages.Enabled = True
        Menu_Page.Enabled = True
        Menu_Graph.Enabled = True
        Menu_Series.Enabled = True
    End Sub

    Private Sub ToolsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolsToolStripMenuItem.Click
        ' Clear All Pages is enabled only while at least one page exists.
        If UserGraphs_GetNumberOfGraphPages() = 0 Then
            mnuClearAllPages.Enabled = False
        Else
            mnuClearAllPages.Enabled = True
        End If
    End Sub

End Class
