' A user control for choosing how a data variable is set up, with an optional vector component
' picked from X/Y/Z or U/V, plus an optional Magnitude entry. Callers set DataType, IsVectorBased,
' VectorType and MagnitudeIsOption, then call SetContext. Initialize loads an existing variable
' handle into the UI, or resets the UI when the variable's type differs. Clicking select writes
' the UI state into a handle from the context, redraws and raises SelectionMade. Derived controls
' override the three overridable methods and use the marker helpers below; Option Compare Text
' makes their name matches case-insensitive.
Option Compare Text

Friend Class VariableSelector
    Inherits MyUserControl

    Public Enum DataVariableVectorType
        XYZ
        UV
    End Enum

    Protected m_Context As VariableEditingContext = Nothing
    Private m_bIsVectorBased As Boolean = False
    Private m_VectorType As DataVariableVectorType = DataVariableVectorType.XYZ
    Private m_bMagnitudeIsOption As Boolean = False
    Private m_DataType As DataTypes.DataVariableType = DataTypes.DataVariableType.NONE

    Public Event SelectionMade()

    Private Sub VariableSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RebuildXYZList()
    End Sub

    ''' <summary>
    ''' Refills the component list from the current vector settings and keeps the old index only if
    ''' it still fits. For example, with Magnitude at index 3 in an X/Y/Z list, switching to U/V
    ''' gives three items, so 3 is not below 3 and the selection becomes -1.
    ''' </summary>
    Private Sub RebuildXYZList()
        Dim sel As Integer = cboXYZ.SelectedIndex
        cboXYZ.Items.Clear()
        If Not IsVectorBased Then
            cboXYZ.Visible = False
        Else
            If VectorType = DataVariableVectorType.UV Then
                cboXYZ.Items.Add("U")
                cboXYZ.Items.Add("V")
            Else
                cboXYZ.Items.Add("X")
                cboXYZ.Items.Add("Y")
                cboXYZ.Items.Add("Z")
            End If
            If MagnitudeIsOption Then
                cboXYZ.Items.Add("Magnitude")
            End If
        End If
        If sel < cboXYZ.Items.Count Then
            cboXYZ.SelectedIndex = sel
        Else
            cboXYZ.SelectedIndex = -1
        End If
    End Sub

    Public Sub SetContext(context As VariableEditingContext)
        m_Context = context
    End Sub

    ''' <summary>
    ''' Returns False after resetting the UI when the handle's variable type is not DataType.
    ''' Otherwise it returns True after copying the variable's settings into the UI.
    ''' </summary>
    Public Function Initialize(handle As IntPtr) As Boolean
        Dim datatype As DataTypes.DataVariableType = CType(DataVariable_GetType(handle), DataTypes.DataVariableType)
        If (datatype <> Me.DataType) Then
            'wrong kind of variable
            Me.ResetUIToDefaults()
            Return False
        End If
        Me.ConfigureUIFromVariable(handle)
        Return True
    End Function

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' m_Context stays Nothing until SetContext is called, so SetContext must run before the
        ' button can be used.
        Dim variableHandle As IntPtr = m_Context.SetVariableForObject(DataType)

        ConfigureVariableFromUI(variableHandle)
        ' issue redraw as some variables are visible on screen
        MainForm.RedrawGraphics(0, 0)

        ' The property grid is refreshed only when it is visible, so that it shows the new
        ' variable.
        If g_GraphProperties.Visible = True Then
            g_GraphProperties.RefreshPropertyGrid()
        End If

        RaiseEvent SelectionMade()
    End Sub

    Public Overridable Sub ResetUIToDefaults()
        RebuildXYZList()
        If Me.IsVectorBased Then
            If Me.MagnitudeIsOption Then
                ' default to magnitude
                cboXYZ.SelectedIndex = cboXYZ.Items.Count - 1
            Else
                cboXYZ.SelectedIndex = 0
            End If
        End If
    End Sub

    Protected Overridable Sub ConfigureVariableFromUI(handle As IntPtr)
        'given a variable handle as input, set its values from the UI
        If Me.IsVectorBased Then
            ' The stored value is the combo index itself: 0 to 2 for X/Y/Z or 0 to 1 for U/V, then
            ' the Magnitude slot right after them. It is -1 when nothing is selected.
            DataVariable_SetProperty(handle, "XYZ", CObj(cboXYZ.SelectedIndex))
        End If
    End Sub

    Protected Overridable Sub ConfigureUIFromVariable(handle As IntPtr)
        'given a variable handle as input, init UI from variable
        If Me.IsVectorBased Then
            Dim pValue As Object = Nothing
            DataVariable_GetProperty(handle, "XYZ", pValue)
            ' This reverses ConfigureVariableFromUI, so the stored index must fall within the list
            ' built for the current VectorType and MagnitudeIsOption.
            cboXYZ.SelectedIndex = CType(pValue, Integer)
        End If
    End Sub

    Public Property IsVectorBased As Boolean
        Get
            Return Me.m_bIsVectorBased
        End Get
        Set(value As Boolean)
            Me.m_bIsVectorBased = value
        End Set
    End Property

    Public Property MagnitudeIsOption As Boolean
        Get
            Return Me.m_bMagnitudeIsOption
        End Get
        Set(value As Boolean)
            Me.m_bMagnitudeIsOption = value
        End Set
    End Property

    Public Property DataType As DataTypes.DataVariableType
        Get
            Return Me.m_DataType
        End Get
        Set(value As DataTypes.DataVariableType)
            Me.m_DataType = value
        End Set
    End Property

    Public Property VectorType As DataVariableVectorType
        Get
            Return Me.m_VectorType
        End Get
        Set(value As DataVariableVectorType)
            Me.m_VectorType = value
        End Set
    End Property

    ''' <summary>
    ''' The text of the combo's selected item, or Nothing when none is selected. The drop-downs
    ''' pass it back when they rebuild their lists, so opening a list keeps its choice.
    ''' </summary>
    Protected Shared Function SelectedItemText(Combo As ComboBox) As String
        Dim ci As DevComponents.Editors.ComboItem = Combo.SelectedItem
        Return If(ci IsNot Nothing, ci.Text, Nothing)
    End Function

    ''' <summary>
    ''' Fills Combo with the markers of iMarkerSet, followed by the derived markers when bIncludeVMs
    ''' is True. It selects the item whose name equals selectedMarker, and if several names match,
    ''' the last one wins.
    ''' </summary>
    Protected Sub RepopulateMarkerList(Combo As ComboBox, iMarkerSet As Integer, bIncludeVMs As Boolean, Optional selectedMarker As String = Nothing)
        ' The main marker set is switched temporarily because the Model_ calls read from it. The
        ' original is saved here and restored at the end.
        Dim originalMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        'first repopulate the marker list in the UI according to the selected marker set
        'we must set the global main marker set so that the correct list is returned
        Orion_SetMainMarkerSet(CONTEXT_THIS, iMarkerSet)
        Dim nMarkers As Integer = Model_GetNumberOfMarkers()
        Combo.Items.Clear()

        Dim selIndex As Integer = -1

        For iMarker As Integer = 0 To nMarkers - 1
            ' Each name is read into a fresh buffer with a capacity of 128 characters.
            Dim sMarkerName As New System.Text.StringBuilder(128)
            Model_GetMarkerName(iMarker, sMarkerName)
            Dim markerColor As Integer = Model_GetMarkerColor(iMarker)
            Dim item As New DevComponents.Editors.ComboItem(sMarkerName.ToString(), ColorControl.GetColorARGB(markerColor))

            Combo.Items.Add(item)
            If selectedMarker IsNot Nothing Then
                If selectedMarker = sMarkerName.ToString() Then
                    selIndex = iMarker
                End If
            End If
        Next

        If bIncludeVMs = True Then
            Dim nVMarkers As Integer = Model_GetNumberOfVMarkers()

            For iVMarker As Integer = 0 To nVMarkers - 1
                Dim sVMarkerName As New System.Text.StringBuilder(128)
                Model_GetVMarkerName(iVMarker, sVMarkerName)
                'derived markers use a fixed color
                Dim markerColor As Integer = LookupColor(22)
                Dim item As New DevComponents.Editors.ComboItem(sVMarkerName.ToString(), ColorControl.GetColorARGB(markerColor))

                Combo.Items.Add(item)
                If selectedMarker IsNot Nothing Then
                    If selectedMarker = sVMarkerName.ToString() Then
                        ' Derived markers follow the real ones, so their combo index is offset by
                        ' nMarkers. With 10 markers, the second derived marker is at index 11.
                        selIndex = iVMarker + nMarkers
                    End If
                End If
            Next
        End If
        ' When no name matches, SelectedIndex is not set after the list was cleared.
        If selIndex <> -1 Then
            Combo.SelectedIndex = selIndex
        End If

        'restore original value
        Orion_SetMainMarkerSet(CONTEXT_THIS, originalMarkerSet)
    End Sub

    ''' <summary>
    ''' Adds names in marker-set order, so a combo index equals its marker-set index and can be
    ''' passed as iMarkerSet to RepopulateMarkerList.
    ''' </summary>
    Protected Sub RepopulateMarkerSetList(Combo As ComboBox, Optional selectedMarkerSet As String = Nothing)
        Dim selIndex As Integer = -1
        'first repopulate the marker set list in the UI
        Combo.Items.Clear()
        Dim nMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)

        For iMarkerSet As Integer = 0 To nMarkerSets - 1
            Dim sMarkerSetName As New System.Text.StringBuilder(128)
            Orion_GetMarkerSetName(CONTEXT_THIS, iMarkerSet, sMarkerSetName)
            Dim item As New DevComponents.Editors.ComboItem(sMarkerSetName.ToString())

            Combo.Items.Add(item)
            If selectedMarkerSet IsNot Nothing Then
                If selectedMarkerSet = sMarkerSetName.ToString() Then
                    selIndex = iMarkerSet
                End If
            End If
        Next

        If selIndex <> -1 Then
            Combo.SelectedIndex = selIndex
        End If
    End Sub

End Class
