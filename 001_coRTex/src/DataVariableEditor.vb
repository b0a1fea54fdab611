' Shows a dialog whose tree nodes host variable selectors, and closes it with OK as soon as any
' selector reports a selection. The constructor walks the whole tree once, so each selector's
' SelectionMade closes the dialog and raising ClearInput resets each selector. Opening with a
' context gives that context to every selector, clears their input and collapses the tree. It then
' expands and shows only the branches whose selector accepts the selected objects' variable
' handle.
Partial Friend Class DataVariableEditor
    Inherits SmartForm

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_NodeAsyncDevices.Visible = True
        ' Handlers are attached only here, so only selectors already in the tree at construction
        ' close the dialog or respond to ClearInput.
        ConfigureSelectors(m_VariableList.Nodes)

    End Sub

    Public Overloads Function LoadOrPopDialog(ByVal context As VariableEditingContext) As DialogResult

        SetVariableContext(m_VariableList.Nodes, context)
        RaiseEvent ClearInput()
        m_VariableList.CollapseAll()

        Dim handle As IntPtr = context.GetSelectedObjectsDataVariableHandle()
        ' A zero handle skips every Initialize call, so every node ends collapsed and every hosted
        ' control is hidden.
        InitializeToVariable(handle, m_VariableList.Nodes)

        m_UserDataVariableSelector.RefreshMe(-1)

        Return LoadOrPopDialog()

    End Function

    Public Property VariablesReadOnly() As Boolean
        Get
            Return m_UserDataVariableSelector.VariablesReadOnly
        End Get
        Set(ByVal value As Boolean)
            m_UserDataVariableSelector.VariablesReadOnly = value
        End Set
    End Property

    Public Property MaxCalculations() As Integer
        Get
            Return m_UserDataVariableSelector.MaxCalculations
        End Get
        Set(ByVal value As Integer)
            m_UserDataVariableSelector.MaxCalculations = value
        End Set
    End Property

    Private Event ClearInput()

    Public Delegate Function MakeVariable(ByVal type As DataTypes.DataVariableType) As IntPtr

    ''' <summary>
    ''' Walks depth first and returns True if this level or any descendant accepted the handle. For
    ''' example, a parent with no selector whose child selector initializes ends expanded, with the
    ''' child's control visible.
    ''' </summary>
    Private Function InitializeToVariable(ByVal handle As IntPtr, ByVal nodes As DevComponents.AdvTree.NodeCollection) As Boolean

        Dim ret As Boolean = False
        For Each Node As DevComponents.AdvTree.Node In nodes
            Dim populated As Boolean = False
            If TypeOf (Node.HostedControl) Is VariableSelector AndAlso handle <> IntPtr.Zero Then
                populated = CType(Node.HostedControl, VariableSelector).Initialize(handle)
            End If
            ' VB's Or does not short-circuit, so the children are still visited when this node
            ' already accepted the handle.
            populated = populated Or InitializeToVariable(handle, Node.Nodes)
            Node.Expanded = populated
            If Node.HostedControl IsNot Nothing Then
                Node.HostedControl.Visible = populated
            End If
            ret = ret Or populated
        Next

        Return ret

    End Function

    Private Sub ConfigureSelectors(ByVal nodes As DevComponents.AdvTree.NodeCollection)

        For Each node As DevComponents.AdvTree.Node In nodes
            If TypeOf (node.HostedControl) Is VariableSelector Then
                Dim selector As VariableSelector = CType(node.HostedControl, VariableSelector)
                AddHandler selector.SelectionMade, New VariableSelector.SelectionMadeEventHandler(AddressOf SelectionMade)
                AddHandler Me.ClearInput, New ClearInputEventHandler(AddressOf selector.ResetUIToDefaults)
            End If
            ConfigureSelectors(node.Nodes)
        Next

    End Sub

    Private Sub SetVariableContext(ByVal nodes As DevComponents.AdvTree.NodeCollection, ByVal context As VariableEditingContext)

        For Each node As DevComponents.AdvTree.Node In nodes
            If TypeOf (node.HostedControl) Is VariableSelector Then
                Dim selector As VariableSelector = CType(node.HostedControl, VariableSelector)
                selector.SetContext(context)
            End If
            SetVariableContext(node.Nodes, context)
        Next

    End Sub

    Private Sub SelectionMade()

        m_DialogRet = DialogResult.OK
        Me.Close()

    End Sub

End Class
