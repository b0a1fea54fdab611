' Shows a grid of user calculations held behind native handles and lets the user add, remove,
' reorder and edit them, then pick one as the source of a data variable. The grid row index is
' used directly as the native calculation index, because RefreshMe lists handles 0 to count-1 in
' order. Selecting a row puts its wrapper in m_Props, whose LeftOperand and RightOperand editors
' use UserCalculationDataVariableEditingContext to reach the selected calculation's operands
' through a shared DataVariableEditor. The other two contexts do the same for a selected threshold
' event or graph series. Option Compare Text makes the name comparison in FindUniqueName
' case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevComponents.DotNetBar

Class UserDataVariableSelector
    Inherits VariableSelector

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' for convenience we will have just one data-value editor 
    ''' to serve all instances of THIS selector
    ''' </summary>
    ''' <remarks></remarks>
    Shared m_Selector As DataVariableEditor
    ''' <summary>
    ''' The block runs only while the shared editor is Nothing, so the LeftOperand and RightOperand
    ''' settings are added only to the first instance loaded, and their contexts refer to that
    ''' instance.
    ''' </summary>
    Private Sub UserDataVariableSelector_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        If m_Selector Is Nothing Then
            m_Selector = New DataVariableEditor()
            m_Selector.VariablesReadOnly = True
            m_Selector.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow

            Dim ps As PropertySettings
            ps = New PropertySettings("LeftOperand")
            ps.ValueEditor = New DataVariablePropertyEditor(
                    New UserCalculationDataVariableEditingContext(True, Me, m_Selector))
            m_Props.PropertySettings.Add(ps)

            ps = New PropertySettings("RightOperand")
            ps.ValueEditor = New DataVariablePropertyEditor(
                    New UserCalculationDataVariableEditingContext(False, Me, m_Selector))
            m_Props.PropertySettings.Add(ps)
        End If
        ' This reads VariablesReadOnly once at load; setting it later does not change m_Props.
        m_Props.Enabled = Not VariablesReadOnly
    End Sub

    ''' <summary>
    ''' Keeps no state of its own: it reads and writes the grid's ReadOnly flag and hides Add and
    ''' Remove, while Up and Down stay visible.
    ''' </summary>
    Public Property VariablesReadOnly() As Boolean
        Get
            Return gridUserVariables.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            gridUserVariables.ReadOnly = value
            btnAdd.Visible = Not value
            btnRemove.Visible = Not value
        End Set
    End Property

    ''' <summary>
    ''' -1 means no limit; otherwise RefreshMe lists only the first MaxCalculations calculations, so
    ''' with 5 calculations and a limit of 2 only rows 0 and 1 appear.
    ''' </summary>
    Private m_MaxCalculations As Integer = -1
    Public Property MaxCalculations As Integer
        Get
            Return m_MaxCalculations
        End Get
        Set(ByVal value As Integer)
            m_MaxCalculations = value
        End Set
    End Property
    ''' <summary>
    ''' The new calculation is looked up again by name to find its index, so that row can be
    ''' selected; if creation returns a zero handle, the grid is left as it was.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        Dim str As String = FindUniqueName()
        Dim ptr As IntPtr = UserCalculation_Create(str, 1)
        If ptr <> IntPtr.Zero Then
            Dim index As Integer = UserCalculation_GetIndex(str)
            RefreshMe(index)
        End If
    End Sub
    ''' <summary>
    ''' Builds a new list of wrappers on every call and rebinds it, so rows always match the native
    ''' order; iSelectedCalc must be below the number of rows shown.
    ''' </summary>
    Public Sub RefreshMe(Optional ByVal iSelectedCalc As Integer = -1)

        Dim list As New List(Of UserCalculation)

        Dim cnt As Integer = UserCalculation_GetCount()
        If MaxCalculations <> -1 AndAlso cnt > MaxCalculations Then
            cnt = MaxCalculations
        End If
        For i As Integer = 0 To cnt - 1
            Dim ptr As IntPtr = UserCalculation_GetHandle(i)
            list.Add(New UserCalculation(ptr))
        Next

        ' Turned off so only the designer's columns appear, not one per wrapper property.
        gridUserVariables.AutoGenerateColumns = False
        gridUserVariables.DataSource = list

        If iSelectedCalc <> -1 Then
            ' Clearing first leaves exactly one selected row, which GetSelectedCalculationIndex
            ' requires.
            gridUserVariables.ClearSelection()
            gridUserVariables.Rows(iSelectedCalc).Selected = True
        End If

    End Sub
    ''' <summary>
    ''' Does nothing unless exactly one row is selected; after destroying, the grid is rebuilt with
    ''' no selection.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click

        Dim ptrCalculation As IntPtr = GetSelectedCalculation()
        If ptrCalculation = IntPtr.Zero Then Exit Sub

        UserCalculation_Destroy(ptrCalculation)
        RefreshMe()

    End Sub

    ''' <summary>
    ''' Tries Var1, Var2 and so on, scanning every calculation's Name for each candidate and moving
    ''' to the next candidate on a match. With Var1 and Var3 present, Var1 is rejected and Var2 is
    ''' returned. Calculations whose Name cannot be read never block a candidate.
    ''' </summary>
    Private Function FindUniqueName() As String
        Dim cnt As Integer = UserCalculation_GetCount()
        Dim index As Integer = 0
        Dim str As String
        While True
            index += 1
            str = "Var" + CStr(index)
            For i As Integer = 0 To cnt - 1
                Dim ptr As IntPtr = UserCalculation_GetHandle(i)
                Dim psz As Object = Nothing
                If UserCalculation_GetProperty(ptr, "Name", psz) Then
                    ' Continue While skips the rest of the scan and starts the next candidate.
                    If CStr(psz) = str Then Continue While
                End If
            Next
            Return str
        End While

        Return str

    End Function

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click

        Dim ptrCalculation As IntPtr = GetSelectedCalculation()
        If ptrCalculation = IntPtr.Zero Then Exit Sub

        Dim index As Integer = GetSelectedCalculationIndex()
        ' The first row cannot move up; after the move the selection follows the calculation to
        ' index - 1.
        If index <= 0 Then Exit Sub

        UserCalculation_MoveUp(ptrCalculation)

        RefreshMe(index - 1)

    End Sub
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click

        Dim ptrCalculation As IntPtr = GetSelectedCalculation()
        If ptrCalculation = IntPtr.Zero Then Exit Sub

        Dim index As Integer = GetSelectedCalculationIndex()
        ' The last row shown cannot move down, even when MaxCalculations hides further
        ' calculations.
        If index >= gridUserVariables.Rows.Count - 1 Then Exit Sub

        UserCalculation_MoveDown(ptrCalculation)

        RefreshMe(index + 1)
    End Sub
    ''' <summary>
    ''' Returns -1 when no row or several rows are selected.
    ''' </summary>
    Function GetSelectedCalculationIndex() As Integer
        If gridUserVariables.SelectedRows.Count = 1 Then
            Return gridUserVariables.SelectedRows(0).Index
        Else
            Return -1
        End If
    End Function
    ''' <summary>
    ''' Returns IntPtr.Zero when there is no single selection; callers use that to skip their work.
    ''' </summary>
    Function GetSelectedCalculation() As IntPtr

        Dim iSelected As Integer = GetSelectedCalculationIndex()
        If iSelected = -1 Then
            Return IntPtr.Zero
        Else
            Return UserCalculation_GetHandle(iSelected)
        End If

    End Function
    ''' <summary>
    ''' The grid is reloaded after the base reset, with no row selected.
    ''' </summary>
    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Stores the selected calculation's name in the variable's CalculationName property; with no
    ''' single selection only the base configuration is applied.
    ''' </summary>
    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)

        Dim ptrCalc As IntPtr = GetSelectedCalculation()
        If ptrCalc = IntPtr.Zero Then Exit Sub

        Dim psz As Object = Nothing
        UserCalculation_GetProperty(ptrCalc, "Name", psz)
        DataVariable_SetProperty(
            handle, "CalculationName", psz)
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)
        Dim psz As Object = Nothing

    End Sub

    ''' <summary>
    ''' The property grid edits the bound UserCalculation wrapper directly and is cleared unless
    ''' exactly one row is selected.
    ''' </summary>
    Private Sub gridUserVariables_SelectionChanged(sender As Object, e As EventArgs) Handles gridUserVariables.SelectionChanged
        If gridUserVariables.SelectedRows.Count = 1 Then
            m_Props.SelectedObject = _
                gridUserVariables.SelectedRows(0).DataBoundItem
        Else
            m_Props.SelectedObject = Nothing
        End If
    End Sub

    Private Sub m_Props_PropertyValueChanged(sender As Object, e As PropertyChangedEventArgs) Handles m_Props.PropertyValueChanged
        ' Repaints the grid so values changed in m_Props show in the rows.
        gridUserVariables.Refresh()
    End Sub
End Class

''' <summary>
''' Binds a property editor to the data variable of the threshold event selected in EventDefPopup.
''' Return Nothing in an IntPtr function yields IntPtr.Zero, so callers get a zero handle when no
''' single event is selected.
''' </summary>
Class ThresholdEventDataVariableEditingContext
    Implements VariableEditingContext

    Public Function SetVariableForObject(ByVal type As DataTypes.DataVariableType) As IntPtr Implements VariableEditingContext.SetVariableForObject
        Dim tev As ThresholdEventDef = GetSelected()
        If Not tev Is Nothing Then
            ' The variable is initialised to the requested type before its handle is read, so the
            ' handle returned refers to the new variable.
            Events_InitializeThresholdEventDataVariable(
                tev.Index, type)

            Return Events_GetThresholdEventDataVariableHandle(
                tev.Index)
        End If
        Return Nothing
    End Function

    Public Function GetSelectedObjectsDataVariableHandle() As IntPtr Implements VariableEditingContext.GetSelectedObjectsDataVariableHandle
        Dim tev As ThresholdEventDef = GetSelected()
        If Not tev Is Nothing Then
            Return Events_GetThresholdEventDataVariableHandle(
                tev.Index)
        End If
        Return Nothing
    End Function

    Public Function GetVariableEditor() As DataVariableEditor Implements VariableEditingContext.GetVariableEditor
        Return Nothing
    End Function

    ''' <summary>
    ''' Accepts only a single selected object that is a ThresholdEventDef.
    ''' </summary>
    Private Function GetSelected() As ThresholdEventDef
        Dim objs() As Object = My.Forms.EventDefPopup.GetSelectedObjects()
        If objs.Length = 1 Then
            Dim obj As Object = objs(0)
            If TypeOf (obj) Is ThresholdEventDef Then
                Return obj
            End If
        End If
        Return Nothing
    End Function

End Class

''' <summary>
''' Does the same for the series selected in g_GraphProperties, addressing its variable by graph
''' index and series ID.
''' </summary>
Class GraphSeriesDataVariableEditingContext
    Implements VariableEditingContext

    Public Function SetVariableForObject(ByVal type As DataTypes.DataVariableType) As IntPtr Implements VariableEditingContext.SetVariableForObject
        Dim cs As GraphSeries = GetSelected()
        If Not cs Is Nothing Then
            UserGraphs_InitializeSeriesDataVariable(
                cs.m_iGraph, cs.ID, type)

            Return UserGraphs_GetSeriesDataVariableHandle(
                cs.m_iGraph, cs.ID)
        End If
        Return Nothing
    End Function

    Public Function GetSelectedObjectsDataVariableHandle() As IntPtr Implements VariableEditingContext.GetSelectedObjectsDataVariableHandle
        Dim cs As GraphSeries = GetSelected()
        If Not cs Is Nothing Then
            Return UserGraphs_GetSeriesDataVariableHandle(
                cs.m_iGraph, cs.ID)
        End If
        Return Nothing
    End Function

    Public Function GetVariableEditor() As DataVariableEditor Implements VariableEditingContext.GetVariableEditor
        Return Nothing
    End Function

    Private Function GetSelected() As GraphSeries
        Dim obj As Object = g_GraphProperties.GetSelectedObject()
        If TypeOf (obj) Is GraphSeries Then
            Return obj
        End If
        Return Nothing
    End Function

End Class

''' <summary>
''' Binds one operand of the calculation selected in a UserDataVariableSelector; m_bIsLeft picks the
''' left or right operand.
''' </summary>
Class UserCalculationDataVariableEditingContext
    Implements VariableEditingContext

    Dim m_bIsLeft As Boolean
    Dim m_Selector As UserDataVariableSelector
    Dim m_Editor As DataVariableEditor
    Public Sub New(ByVal OperandIsLeft As Boolean, ByVal calcSelector As UserDataVariableSelector,
                   ByVal variableEditor As DataVariableEditor)
        m_bIsLeft = OperandIsLeft
        m_Selector = calcSelector
        m_Editor = variableEditor
    End Sub

    Public Function SetVariableForObject(ByVal type As DataTypes.DataVariableType) As IntPtr Implements VariableEditingContext.SetVariableForObject
        ' The calculation is looked up at call time, so the context always follows the selector's
        ' current grid selection.
        Dim ptrCalculation As IntPtr = m_Selector.GetSelectedCalculation()
        If ptrCalculation <> IntPtr.Zero Then
            If m_bIsLeft Then
                ' The operand is initialised to the requested type first, and its handle is read
                ' afterwards.
                UserCalculation_InitializeLeftOperand(
                    ptrCalculation, type)

                Return UserCalculation_GetLeftOperandHandle(
                    ptrCalculation)
            Else
                UserCalculation_InitializeRightOperand(
                    ptrCalculation, type)

                Return UserCalculation_GetRightOperandHandle(
                    ptrCalculation)
            End If
        End If
        Return IntPtr.Zero
    End Function

    Public Function GetSelectedObjectsDataVariableHandle() As IntPtr Implements VariableEditingContext.GetSelectedObjectsDataVariableHandle
        Return GetOperandHandle()
    End Function

    Public Function GetVariableEditor() As DataVariableEditor Implements VariableEditingContext.GetVariableEditor
        ' The editor is shared, so this is rewritten on every call from the current selection: row
        ' 2 gives 2, and no single selection gives -1.
        m_Editor.MaxCalculations = m_Selector.GetSelectedCalculationIndex()
        Return m_Editor
    End Function

    Private Function GetOperandHandle() As IntPtr
        Dim ptrCalculation As IntPtr = m_Selector.GetSelectedCalculation()
        If ptrCalculation <> IntPtr.Zero Then
            If m_bIsLeft Then
                Return UserCalculation_GetLeftOperandHandle(
                    ptrCalculation)
            Else
                Return UserCalculation_GetRightOperandHandle(
                    ptrCalculation)
            End If
        End If
        Return IntPtr.Zero
    End Function

End Class
