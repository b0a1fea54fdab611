' Edits a set of XY graph pages, each holding graphs whose horizontal and vertical axes are bound
' to series chosen from a second, page-organised graph collection. The m_GraphTree TreeView lists
' pages and their graphs, and every node's Tag is a NodeID whose graph index is -1 for a page
' node. Menu handlers call UserGraphs_XY_* routines, then call BuildTree to rebuild the tree and
' UserGraphs_XY_Redraw to repaint Panel1. Selecting a graph node runs RefreshSelectors, which
' fills both drop-downs with a page, graph and series tree and selects the series bound to each
' axis. Picking in a drop-down writes those positions back with axis 0 for horizontal and 1 for
' vertical, and m_LoadedFileName drives Save and the window title.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls

Friend Class SeriesVsSeriesGraph_Form
    Inherits SmartForm
    ''' <summary>
    ''' The drop-downs are filled first, then BuildTree(Nothing) builds the tree without asking for
    ''' a selection, so RefreshSelectors normally finds no graph node and disables both selectors.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UpdateTitle()

        ' Build combo source
        BuildDropDownTreeNodes(m_HorizontalSeriesSelector.Nodes)
        BuildDropDownTreeNodes(m_VerticalSeriesSelector.Nodes)

        BuildTree(Nothing)
        RefreshSelectors()

        ' Only the panel's handle is passed on; drawing into it happens through the later
        ' UserGraphs_XY_Redraw calls from the paint, resize and edit handlers.
        UserGraphs_XY_SetWindow(Panel1.Handle)
    End Sub
    ''' <summary>
    ''' Nothing means untitled; SaveXYGraphs treats a zero StrLen here as a request for Save As.
    ''' </summary>
    Private m_LoadedFileName As String = Nothing

#Region "Menu Event Handlers"
    Private Sub LoadXYGraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadXYGraphsToolStripMenuItem.Click
        LoadXYGraphs()
    End Sub
    Private Sub SaveXYGraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveXYGraphsToolStripMenuItem.Click
        SaveXYGraphs()
    End Sub
    Private Sub SaveXYGraphsAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveXYGraphsAsToolStripMenuItem.Click
        SaveAsXYGraphs()
    End Sub
    ''' <summary>
    ''' Works on any selected node, so with a graph node selected its whole page is removed;
    ''' BuildTree then reselects the same page index, clamped to the last page if it no longer
    ''' exists.
    ''' </summary>
    Private Sub RemovePageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemovePageToolStripMenuItem.Click
        Dim Node As TreeNode = m_GraphTree.SelectedNode
        If Not IsNothing(Node) Then
            Dim ID As NodeID = Node.Tag
            UserGraphs_XY_RemovePage(ID.m_Page)
            BuildTree(ID)
            UserGraphs_XY_Redraw()
        End If
    End Sub
    Private Sub AddPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddPageToolStripMenuItem.Click
        ' The new index equals the current page count, so the page is appended. With 3 pages it
        ' gets index 3, and graph -1 makes BuildTree select the new page node.
        Dim NewPageIdx As Integer = UserGraphs_XY_GetNumberOfPages()
        Dim ID As NodeID = New NodeID(NewPageIdx, -1)
        UserGraphs_XY_AddPage(ID.m_Page)
        BuildTree(ID)
        UserGraphs_XY_Redraw()
    End Sub

    Private Sub AddGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddGraphToolStripMenuItem.Click
        Dim Node As TreeNode = m_GraphTree.SelectedNode
        If Not IsNothing(Node) Then
            ' Tag holds a reference to a class instance, so it is copied before m_Graph is
            ' changed, leaving the existing node's tag untouched.
            Dim ID As NodeID = New NodeID(Node.Tag)

            ' Add graph to same page as selected node, at the end
            ID.m_Graph = UserGraphs_XY_GetNumberOfGraphs(ID.m_Page)
            UserGraphs_XY_AddGraph(ID.m_Page, ID.m_Graph)

            BuildTree(ID)
            UserGraphs_XY_Redraw()
        End If
    End Sub

    Private Sub RemoveGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveGraphToolStripMenuItem.Click
        Dim Node As TreeNode = m_GraphTree.SelectedNode
        If Not IsNothing(Node) Then
            Dim ID As NodeID = Node.Tag
            ' Page nodes carry graph -1 and are left alone here; pages are removed through
            ' RemovePage instead.
            If (ID.m_Graph = -1) Then Return ' Cannot deleting a page from here
            UserGraphs_XY_RemoveGraph(ID.m_Page, ID.m_Graph)
            BuildTree(ID)
            UserGraphs_XY_Redraw()
        End If
    End Sub
#End Region
#Region "Selector Event Handlers"
    ''' <summary>
    ''' Drop-down levels are 0 for a page, 1 for a graph and 2 for a series. Choosing a graph binds
    ''' its first series, and choosing a page is ignored. The three indices are node positions, with
    ''' iFile receiving the page node's position.
    ''' </summary>
    Private Sub m_HorizontalSeriesSelector_SelectionChanged(sender As Object, e As AdvTreeNodeEventArgs) Handles m_HorizontalSeriesSelector.SelectionChanged
        If (e.Node Is Nothing) Then Return
        If (Nothing Is m_GraphTree) OrElse (Nothing Is m_GraphTree.SelectedNode) Then Return

        Dim NodeID As NodeID = m_GraphTree.SelectedNode.Tag
        Dim Node As Node
        Select Case e.Node.Level
            Case 1
                If (e.Node.Nodes.Count = 0) Then Return
                Node = e.Node.Nodes(0)
            Case 2
                Node = e.Node
            Case Else
                Return
        End Select
        Dim iSeries As Integer = Node.Index
        Dim iGraph As Integer = Node.Parent.Index
        Dim iFile As Integer = Node.Parent.Parent.Index

        ' Axis 0 is the horizontal binding; RefreshSelectors reads it back with the same axis
        ' number.
        UserGraphs_XY_SetSeries(NodeID.m_Page, NodeID.m_Graph, 0, iFile, iGraph, iSeries)
        UserGraphs_XY_Redraw()
    End Sub
    ''' <summary>
    ''' Mirrors the horizontal handler except that it writes axis 1.
    ''' </summary>
    Private Sub m_VerticalSeriesSelector_SelectionChanged(sender As Object, e As AdvTreeNodeEventArgs) Handles m_VerticalSeriesSelector.SelectionChanged
        If (e.Node Is Nothing) Then Return
        If (Nothing Is m_GraphTree) OrElse (Nothing Is m_GraphTree.SelectedNode) Then Return

        Dim NodeID As NodeID = m_GraphTree.SelectedNode.Tag
        Dim Node As Node
        Select Case e.Node.Level
            Case 1
                If (e.Node.Nodes.Count = 0) Then Return
                Node = e.Node.Nodes(0)
            Case 2
                Node = e.Node
            Case Else
                Return
        End Select
        Dim iSeries As Integer = Node.Index
        Dim iGraph As Integer = Node.Parent.Index
        Dim iFile As Integer = Node.Parent.Parent.Index

        UserGraphs_XY_SetSeries(NodeID.m_Page, NodeID.m_Graph, 1, iFile, iGraph, iSeries)
        UserGraphs_XY_Redraw()
    End Sub
    ''' <summary>
    ''' The list is rebuilt each time the popup opens, so it shows the pages, graphs and series
    ''' present at that moment.
    ''' </summary>
    Private Sub m_HorizontalSeriesSelector_PopupOpen(sender As Object, e As EventArgs) Handles m_HorizontalSeriesSelector.PopupOpen
        BuildDropDownTreeNodes(m_HorizontalSeriesSelector.Nodes)
    End Sub
    Private Sub m_VerticalSeriesSelector_PopupOpen(sender As Object, e As EventArgs) Handles m_VerticalSeriesSelector.PopupOpen
        BuildDropDownTreeNodes(m_VerticalSeriesSelector.Nodes)
    End Sub
    ''' <summary>
    ''' Builds a page, graph and series tree whose node positions match the indices used by
    ''' SetSeries and RefreshSelectors. UserGraphs_SetPageForGetProperty switches the page read by
    ''' the Get calls and returns the previous one. That page is restored at the end of each
    ''' iteration, leaving the caller's page unchanged. Value is reused for every name lookup.
    ''' </summary>
    Private Sub BuildDropDownTreeNodes(ByRef Nodes As NodeCollection)
        ' Build a tree of pages, graphs and series to choose from
        Dim Value As Object = Nothing
        Nodes.Clear()
        Dim nPages As Integer = UserGraphs_GetNumberOfGraphPages()
        Dim iPage As Integer
        For iPage = 0 To nPages - 1
            Dim OldPage As Integer = UserGraphs_SetPageForGetProperty(iPage)
            Dim PageNode As Node
            Dim nGraphs, iGraph As Integer
            UserGraphs_GetProperty("Name", Value)
            PageNode = New Node(Value.ToString)
            PageNode.Expand()
            Nodes.Add(PageNode)
            nGraphs = UserGraphs_GetNumberOfGraphs()
            For iGraph = 0 To nGraphs - 1
                UserGraphs_GetGraphProperty(iGraph, "Name", Value)
                Dim GraphNode As Node = New Node(Value.ToString)
                GraphNode.Expand()
                PageNode.Nodes.Add(GraphNode)
                Dim nSeries As Integer = UserGraphs_GetNumberOfSeries(iGraph)
                Dim iSeries As Integer
                For iSeries = 0 To nSeries - 1
                    UserGraphs_GetSeriesProperty(iGraph, iSeries, "Name", Value)
                    Dim SeriesNode As Node = New Node(Value.ToString)
                    GraphNode.Nodes.Add(SeriesNode)
                Next
            Next
            ' Restore previous page
            UserGraphs_SetPageForGetProperty(OldPage)
        Next
    End Sub
#End Region
#Region "Graph Tree Management"
    ''' <summary>
    ''' Rebuilding on show reflects changes made while the form was hidden. Because Nothing is
    ''' passed, no node is reselected.
    ''' </summary>
    Private Sub SeriesVsSeriesGraph_Form_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If (Me.Visible) Then
            UserGraphs_XY_Redraw()
            BuildTree(Nothing)
        End If
    End Sub
    ' User graph related events
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        UserGraphs_XY_Redraw()
    End Sub
    ''' <summary>
    ''' Redraw on resize is skipped while hidden; VisibleChanged redraws once the form is shown.
    ''' </summary>
    Private Sub Panel1_Resize(sender As Object, e As EventArgs) Handles Panel1.Resize
        If (Me.Visible) Then UserGraphs_XY_Redraw()
    End Sub
    Private Sub m_GraphTree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles m_GraphTree.AfterSelect
        RefreshSelectors()
    End Sub
#Region "Graph Tree"
#Region "Graph Tree Context Menu"

    ''' <summary>
    ''' Page nodes move pages and graph nodes move graphs, and the index is shifted so the selection
    ''' follows the moved item. Moving the first graph up gives m_Graph -1, so BuildTree selects its
    ''' page. Moving the first page up gives m_Page -1, so nothing is selected.
    ''' </summary>
    Private Sub MoveUpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveUpToolStripMenuItem.Click
        Dim Node As TreeNode = m_GraphTree.SelectedNode
        If Not IsNothing(Node) Then
            Dim ID As NodeID = New NodeID(Node.Tag)
            If (ID.m_Graph = -1) Then
                UserGraphs_XY_MovePageUp(ID.m_Page)
                ID.m_Page -= 1
            Else
                UserGraphs_XY_MoveGraphUp(ID.m_Page, ID.m_Graph)
                ID.m_Graph -= 1
            End If
            ' No need to re-render graphs, but need to rebuild the tree
            BuildTree(ID)
        End If
    End Sub
    ''' <summary>
    ''' Moving the last item down gives an index equal to the count, which BuildTree clamps back to
    ''' the last item.
    ''' </summary>
    Private Sub MoveDownToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveDownToolStripMenuItem.Click
        Dim Node As TreeNode = m_GraphTree.SelectedNode
        If Not IsNothing(Node) Then
            Dim ID As NodeID = New NodeID(Node.Tag)
            If (ID.m_Graph = -1) Then
                UserGraphs_XY_MovePageDown(ID.m_Page)
                ID.m_Page += 1
            Else
                UserGraphs_XY_MoveGraphDown(ID.m_Page, ID.m_Graph)
                ID.m_Graph += 1
            End If
            ' No need to re-render graphs, but need to rebuild the tree
            BuildTree(ID)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Identifies a tree node by page and graph index, with m_Graph -1 for a page. The copy
    ''' constructor lets handlers adjust an ID without changing a node's tag.
    ''' </summary>
    Private Class NodeID
        Sub New(ByVal Src As NodeID)
            m_Page = Src.m_Page
            m_Graph = Src.m_Graph
        End Sub
        Sub New(ByVal iPage As Integer, ByVal iGraph As Integer)
            m_Page = iPage
            m_Graph = iGraph
        End Sub
        Public m_Page As Integer
        Public m_Graph As Integer
    End Class

    ''' <summary>
    ''' Rebuilds the tree from scratch, and positions in the tree equal page and graph indices.
    ''' Selected may be changed in place while it is clamped. With 3 pages and page 2 deleted,
    ''' m_Page 2 is not below 2, so page 1 is selected. If a page has no graphs, Count-1 gives -1
    ''' and the page node is selected instead. An empty tree yields page -1, so nothing is selected.
    ''' </summary>
    Private Sub BuildTree(ByVal Selected As NodeID)
        ' BUILD A TREE OF OBJECTS (PAGES AND GRAPHS)
        ' Reselects Selected if possible (perhaps it got deleted)
        ' Clear tree
        m_GraphTree.Nodes.Clear()

        ' Add objects
        Dim sName As New System.Text.StringBuilder(1024)
        Dim nPage As Integer = UserGraphs_XY_GetNumberOfPages()

        ' Add pages
        For iPage As Integer = 0 To nPage - 1
            ' The StringBuilder with capacity 1024 is reused to receive each page name and then
            ' each graph name.
            UserGraphs_XY_GetPageName(iPage, sName)
            Dim PageNode As TreeNode = m_GraphTree.Nodes.Add(sName.ToString)
            PageNode.Tag = New SeriesVsSeriesGraph_Form.NodeID(iPage, -1)

            ' Add graphs
            Dim nGraphs As Integer = UserGraphs_XY_GetNumberOfGraphs(iPage)
            For iGraph As Integer = 0 To nGraphs - 1
                UserGraphs_XY_GetGraphName(iPage, iGraph, sName)
                Dim GraphNode As TreeNode = PageNode.Nodes.Add(sName.ToString)
                GraphNode.Tag = New SeriesVsSeriesGraph_Form.NodeID(iPage, iGraph)
            Next
        Next

        ' Reselect selected (perhaps it got deleted)
        If Not IsNothing(Selected) Then
            ' Default to last page
            If (Selected.m_Page >= m_GraphTree.Nodes.Count) Then
                Selected.m_Page = m_GraphTree.Nodes.Count - 1
                Selected.m_Graph = -1
            End If
            If (Selected.m_Page <> -1) Then
                Dim Node As TreeNode = m_GraphTree.Nodes(Selected.m_Page)
                If (Selected.m_Graph <> -1) Then
                    If (Selected.m_Graph >= Node.Nodes.Count) Then Selected.m_Graph = Node.Nodes.Count - 1
                    If (Selected.m_Graph <> -1) Then Node = Node.Nodes(Selected.m_Graph)
                End If
                ' Setting SelectedNode raises AfterSelect, which runs RefreshSelectors for the new
                ' selection.
                m_GraphTree.SelectedNode = Node
            End If
        End If
    End Sub
    ''' <summary>
    ''' A TreeView does not select a node on right-click by itself, so this makes the context menu
    ''' act on the clicked node.
    ''' </summary>
    Private Sub m_GraphTree_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles m_GraphTree.NodeMouseClick
        ' Auto select node which was clicked
        m_GraphTree.SelectedNode = e.Node
    End Sub
    Private Sub m_GraphTree_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles m_GraphTree.AfterLabelEdit
        ' A Nothing label means the edit produced no new text, so no name is written back.
        If (Nothing Is e.Label) Then Return
        Dim NodeID As SeriesVsSeriesGraph_Form.NodeID = e.Node.Tag
        If (NodeID.m_Graph = -1) Then
            UserGraphs_XY_SetPageName(NodeID.m_Page, e.Label)
        Else
            UserGraphs_XY_SetGraphName(NodeID.m_Page, NodeID.m_Graph, e.Label)
        End If
    End Sub
    ''' <summary>
    ''' Every index starts at -1, meaning no selection. Only a graph node, where m_Graph is not -1,
    ''' enables the selectors, and a page node or no selection disables both.
    ''' </summary>
    Private Sub RefreshSelectors()
        Dim Node As TreeNode = m_GraphTree.SelectedNode
        ' Set selectors and enable/disable them
        Dim iPage As Integer = -1
        Dim iGraph As Integer = -1

        Dim iFileH As Integer = -1
        Dim iGraphH As Integer = -1
        Dim iSeriesH As Integer = -1

        Dim iFileV As Integer = -1
        Dim iGraphV As Integer = -1
        Dim iSeriesV As Integer = -1

        If Not IsNothing(Node) Then
            Dim ID As NodeID = Node.Tag

            iPage = ID.m_Page
            iGraph = ID.m_Graph
        End If

        If (iGraph <> -1) Then
            BuildDropDownTreeNodes(m_HorizontalSeriesSelector.Nodes)
            BuildDropDownTreeNodes(m_VerticalSeriesSelector.Nodes)
            ' The indices come back through the last three arguments and stay -1 unless the call
            ' sets them. A selector shows a node only if all three are set.
            UserGraphs_XY_GetSeries(iPage, iGraph, 0, iFileH, iGraphH, iSeriesH)
            UserGraphs_XY_GetSeries(iPage, iGraph, 1, iFileV, iGraphV, iSeriesV)
            If (iFileH <> -1) AndAlso (iGraphH <> -1) AndAlso (iSeriesH <> -1) Then
                ' This reaches the node by position, which assumes the drop-down still matches the
                ' stored indices. The drop-downs are rebuilt just above for that reason.
                m_HorizontalSeriesSelector.SelectedNode = m_HorizontalSeriesSelector.Nodes(iFileH).Nodes(iGraphH).Nodes(iSeriesH)
            Else
                m_HorizontalSeriesSelector.SelectedNode = Nothing
            End If
            m_HorizontalSeriesSelector.Enabled = True

            If (iFileV <> -1) AndAlso (iGraphV <> -1) AndAlso (iSeriesV <> -1) Then
                m_VerticalSeriesSelector.SelectedNode = m_VerticalSeriesSelector.Nodes(iFileV).Nodes(iGraphV).Nodes(iSeriesV)
            Else
                m_VerticalSeriesSelector.SelectedNode = Nothing
            End If
            m_VerticalSeriesSelector.Enabled = True
        Else
            m_HorizontalSeriesSelector.SelectedNode = Nothing
            m_HorizontalSeriesSelector.Enabled = False
            m_VerticalSeriesSelector.SelectedNode = Nothing
            m_VerticalSeriesSelector.Enabled = False
        End If
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Produces "Series Vs. Series Editor - &lt;untitled&gt;", or the file path in brackets after
    ''' the prefix.
    ''' </summary>
    Private Sub UpdateTitle()
        Dim sTitle As String = "Series Vs. Series Editor - "
        If (IsNothing(m_LoadedFileName)) Then
            sTitle = sTitle + "<untitled>"
        Else
            sTitle = sTitle + "[" + m_LoadedFileName + "]"
        End If
        Me.Text = sTitle

    End Sub

    ''' <summary>
    ''' The name is cleared before the dialog opens, so cancelling leaves the form untitled, and a
    ''' load error clears it again. The tree is rebuilt in every case, and Panel1.Refresh triggers
    ''' Paint and so a redraw.
    ''' </summary>
    Private Sub LoadXYGraphs()
        m_LoadedFileName = Nothing

        m_LoadXYGraphsDialog.InitialDirectory = CurDir()
        Dim DR As DialogResult = m_LoadXYGraphsDialog.ShowDialog()
        If (DR = Windows.Forms.DialogResult.OK) Then
            m_LoadedFileName = m_LoadXYGraphsDialog.FileName
            Dim ErrCode As Integer = UserGraphs_XY_Load(m_LoadedFileName)
            If (ErrCode <> 0) Then
                MsgBox("Could not load XY graphs file " + m_LoadedFileName, MsgBoxStyle.OkOnly, Nothing)
                m_LoadedFileName = Nothing
            End If
        End If
        UpdateTitle()

        ' Always rebuild tree
        BuildTree(Nothing)
        Panel1.Refresh()
    End Sub
    Private Sub SaveXYGraphs()
        ' StrLen of zero covers the untitled case and routes the call to Save As.
        If (StrLen(m_LoadedFileName) = 0) Then
            SaveAsXYGraphs()
            Return
        End If

        Dim ErrCode As Integer = UserGraphs_XY_Save(m_LoadedFileName)
        ' Only a nonzero return is reported; the file name is kept either way.
        If (ErrCode <> 0) Then MsgBox("Could not save XY graphs file " + m_LoadedFileName, MsgBoxStyle.OkOnly, Nothing)
    End Sub
    ''' <summary>
    ''' After OK the chosen name is stored first, so the SaveXYGraphs call goes straight to
    ''' UserGraphs_XY_Save. On cancel the previous name is kept.
    ''' </summary>
    Private Sub SaveAsXYGraphs()
        m_SaveXYGraphsDialog.InitialDirectory = CurDir()
        Dim DR As DialogResult = m_SaveXYGraphsDialog.ShowDialog()
        If (DR = Windows.Forms.DialogResult.OK) Then
            m_LoadedFileName = m_SaveXYGraphsDialog.FileName
            SaveXYGraphs()
        End If
        UpdateTitle()
    End Sub


End Class
