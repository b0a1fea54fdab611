''' <summary>
''' Mirrors the main display's skin debug render flags in checkboxes and shows the skin node
''' hierarchy as a tree, with a property grid for the selected node. Each checkbox change pushes its
''' new value straight to the display. Showing the form switches the display onto these debug
''' options and calls RefreshMe, which pulls the current flags back and rebuilds the tree from the
''' ModelControl node list. Selecting a tree node builds a SkinNode snapshot for the grid from the
''' index stored in the node's Tag. A user close only hides the form, so the same instance and its
''' state survive between showings.
''' </summary>
Public Class SkinDebugForm

    Private Sub m_cbSkinJoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbSkinJoints.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_Joints(m_cbSkinJoints.Checked)
    End Sub

    Private Sub m_cbSkinBones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbSkinBones.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_Bones(m_cbSkinBones.Checked)
    End Sub

    Private Sub m_cbBoneAxis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbSkinBoneAxis.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_BoneAxis(m_cbSkinBoneAxis.Checked)
    End Sub

    Private Sub m_cbBindPose_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbSkinBindPose.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_BindPose(m_cbSkinBindPose.Checked)
    End Sub

    Private Sub m_cbSkins_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbSkins.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_Skins(m_cbSkins.Checked)
    End Sub

    Private Sub m_cbObjects_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbSkinObjects.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_Objects(m_cbSkinObjects.Checked)
    End Sub

    Private Sub m_cbWireframe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_cbWireframe.CheckedChanged
        MainDisplay_SetDebugSkinRenderOptions_Wireframe(m_cbWireframe.Checked)
    End Sub

    ''' <summary>
    ''' Visibility decides whether the display uses the debug options at all, so hiding the form
    ''' switches them off without changing the stored flags.
    ''' </summary>
    Private Sub SkinDebugForm_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        MainDisplay_SetUsingDebugSkinRenderOptions(Me.Visible)
        If (Me.Visible) Then
            RefreshMe()
        End If
    End Sub

    ''' <summary>
    ''' Builds the hierarchy recursively. Each call scans the whole node list and adds only the
    ''' nodes whose parent index equals iParentNode, so every tree level rescans all nodes. Roots
    ''' are found with iParentNode = -1. Nodes whose lookup returns nonzero are skipped, and so are
    ''' their descendants.
    ''' </summary>
    Private Sub AddChildrenToTree(ByVal iParentNode As Integer, ByVal ParentNodes As TreeNodeCollection)
        Dim numNodes As Integer = ModelControl_GetNumberOfSkinNodes()
        For index As Integer = 0 To numNodes - 1
            Dim Name As New System.Text.StringBuilder(2056)
            Dim parent, order As Integer
            ' In VB, an upper bound of 8 gives nine elements, 0 through 8, for the callee to fill.
            Dim HTR(8), GTR(8) As Single
            Dim iret As Integer
            iret = ModelControl_GetSkinNode(index, Name, parent, order, HTR, GTR)
            If iret = 0 Then
                If parent = iParentNode Then
                    Dim newNode As TreeNode = ParentNodes.Add(Name.ToString())
                    ' The node index is kept in Tag so that AfterSelect can fetch the node again.
                    newNode.Tag = index
                    AddChildrenToTree(index, newNode.Nodes)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Assigning Checked raises CheckedChanged when the value actually changes, so these defaults
    ''' also reach the main display through the handlers above.
    ''' </summary>
    Private Sub SkinDebugForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_cbSkins.Checked = True
        m_cbSkinObjects.Checked = True
        m_cbSkinJoints.Checked = True
        m_cbSkinBones.Checked = True
        m_cbSkinBoneAxis.Checked = True
        m_cbSkinBindPose.Checked = True
        m_cbWireframe.Checked = False
    End Sub

    Private Sub SkinDebugForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only user-initiated closes are cancelled, so application shutdown and other close
        ' reasons still dispose the form.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Snapshot of one skin node built for the PropertyGrid, which lists these read-only
    ''' properties.
    ''' </summary>
    Private Class SkinNode
        Private m_Index As Integer
        Private m_Name As String
        Private m_Parent As String
        Private m_AngleOrder As Integer
        Private m_HTR(8) As Single
        Private m_GTR(8) As Single

        Sub New(ByVal iNode As Integer)
            m_Index = iNode
            Dim parent As Integer
            Dim Name As New System.Text.StringBuilder(2056)
            ' The return code is ignored here, so a failed lookup leaves the defaults or whatever
            ' the callee wrote.
            ModelControl_GetSkinNode(iNode, Name, parent, m_AngleOrder, m_HTR, m_GTR)
            ' Name is copied before the builder is reused for the parent lookup below.
            m_Name = Name.ToString()
            Dim order As Integer
            Dim grandParent As Integer
            ' A root node has parent -1, so m_Parent stays Nothing and the grid shows it empty.
            If (parent <> -1) Then
                Dim pHTR(8), pGTR(8) As Single
                ModelControl_GetSkinNode(parent, Name, grandParent, order, pHTR, pGTR)
                m_Parent = Name.ToString()
            End If
        End Sub

        ReadOnly Property Index() As Integer
            Get
                Return m_Index
            End Get
        End Property

        ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        ReadOnly Property Parent() As String
            Get
                Return m_Parent
            End Get
        End Property

        ReadOnly Property AngleOrder() As String
            Get
                ' Maps codes 1 to 6 to axis sequences, for example 2 gives "XYZ". Any other code
                ' shows error text instead of throwing, so the grid still renders.
                Select Case (m_AngleOrder)
                    Case 1 : Return "ZYX"
                    Case 2 : Return "XYZ"
                    Case 3 : Return "YXZ"
                    Case 4 : Return "YZX"
                    Case 5 : Return "ZXY"
                    Case 6 : Return "XZY"
                    Case Else : Return "ERROR BAD ANGLE ORDER"
                End Select
            End Get
        End Property

        ReadOnly Property HTR() As Single()
            Get
                Return m_HTR
            End Get
        End Property

        ReadOnly Property GTR() As Single()
            Get
                Return m_GTR
            End Get
        End Property
    End Class

    Private Sub m_NodeTree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles m_NodeTree.AfterSelect
        Dim node As Integer = CInt(e.Node.Tag)
        m_NodeGrid.SelectedObject = New SkinNode(node)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Each Checked assignment that changes a value raises CheckedChanged, which sends the same
    ''' value straight back to the display. The tree is then cleared and rebuilt from the roots at
    ''' -1.
    ''' </summary>
    Private Sub RefreshMe()
        m_cbSkins.Checked = MainDisplay_GetDebugSkinRenderOptions_Skins()
        m_cbSkinObjects.Checked = MainDisplay_GetDebugSkinRenderOptions_Objects()
        m_cbSkinJoints.Checked = MainDisplay_GetDebugSkinRenderOptions_Joints()
        m_cbSkinBones.Checked = MainDisplay_GetDebugSkinRenderOptions_Bones()
        m_cbSkinBoneAxis.Checked = MainDisplay_GetDebugSkinRenderOptions_BoneAxis()
        m_cbSkinBindPose.Checked = MainDisplay_GetDebugSkinRenderOptions_BindPose()
        m_cbWireframe.Checked = MainDisplay_GetDebugSkinRenderOptions_Wireframe()

        m_NodeTree.Nodes.Clear()
        AddChildrenToTree(-1, m_NodeTree.Nodes)
    End Sub
End Class
