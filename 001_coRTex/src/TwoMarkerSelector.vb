''' <summary>
''' Selector for two markers, each chosen from its own marker set, and stored on the variable as
''' MarkerName1/2 and MarkerSetName1/2 properties.
''' </summary>
Friend Class TwoMarkerSelector
    'Functions and data for populating/maintaining 
    'commonly used UI elements in Variable dialogs.
    Private Sub cboMarkerSet1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarkerSet1.DropDown
        Me.RepopulateMarkerSetList(cboMarkerSet1, Nothing)
    End Sub
    Private Sub cboMarker1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarker1.DropDown
        ' The marker list is built from whatever set is selected when the list opens, so it
        ' follows the current set choice rather than the one at load time.
        Me.RepopulateMarkerList(cboMarker1, Me.GetSelectedMarkerSet1(), True, SelectedItemText(cboMarker1))
    End Sub
    Private Sub cboMarkerSet2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarkerSet2.DropDown
        Me.RepopulateMarkerSetList(cboMarkerSet2, Nothing)
    End Sub
    Private Sub cboMarker2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarker2.DropDown
        Me.RepopulateMarkerList(cboMarker2, Me.GetSelectedMarkerSet2(), True, SelectedItemText(cboMarker2))
    End Sub
    ''' <summary>
    ''' Returns -1 when no marker set is selected, and that value is passed straight on to the
    ''' marker list.
    ''' </summary>
    Protected Function GetSelectedMarkerSet1() As Integer
        Return Me.cboMarkerSet1.SelectedIndex
    End Function
    Protected Function GetSelectedMarkerSet2() As Integer
        Return Me.cboMarkerSet2.SelectedIndex
    End Function
    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()

        ' A result of -1 means there is no main marker set, and the lists are then filled without
        ' a name.
        Dim nMainMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If nMainMarkerSet <> -1 Then 'No main marker set? (ROM loaded)
            Dim sb As New System.Text.StringBuilder(256)
            ' The set name is written into this 256-character buffer.
            Orion_GetMarkerSetName(CONTEXT_THIS, nMainMarkerSet, sb)
            Me.RepopulateMarkerSetList(cboMarkerSet1, sb.ToString)
            Me.RepopulateMarkerSetList(cboMarkerSet2, sb.ToString)
        Else
            Me.RepopulateMarkerSetList(cboMarkerSet1, Nothing)
            Me.RepopulateMarkerSetList(cboMarkerSet2, Nothing)
        End If

        ' With no item selected, ConfigureVariableFromUI skips MarkerName1 and MarkerName2, so
        ' nothing is written for them until the user picks a marker.
        Me.cboMarker1.SelectedIndex = -1
        Me.cboMarker2.SelectedIndex = -1
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        ' The base class writes its own properties before these four.
        MyBase.ConfigureVariableFromUI(handle)

        'Apply our values:
        Dim item As DevComponents.Editors.ComboItem
        Dim propname As String, value As Object
        item = CType(Me.cboMarker1.SelectedItem, DevComponents.Editors.ComboItem)
        ' An empty selection makes no call, so no property is written for that name.
        If Not item Is Nothing Then
            propname = "MarkerName1"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
        item = CType(Me.cboMarkerSet1.SelectedItem, DevComponents.Editors.ComboItem)
        If Not item Is Nothing Then
            propname = "MarkerSetName1"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
        item = CType(Me.cboMarker2.SelectedItem, DevComponents.Editors.ComboItem)
        If Not item Is Nothing Then
            propname = "MarkerName2"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
        item = CType(Me.cboMarkerSet2.SelectedItem, DevComponents.Editors.ComboItem)
        If Not item Is Nothing Then
            propname = "MarkerSetName2"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
    End Sub
    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)

        'Get any specific properties for this Variable that will indicate marker/marker-set.
        Dim value As Object = Nothing
        ' Sets are restored before their markers because each marker list reads the selected index
        ' of its set combo.
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerSetName1", value) Then
            'Ensure the markerset is available. Note that is doesn't necessarily make it selectable.
            'It is dependent on conditional configuration.
            Me.RepopulateMarkerSetList(cboMarkerSet1, CStr(value))
        End If
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerName1", value) Then
            'Ensure the marker is located in the appropriate marker-set.
            Me.RepopulateMarkerList(cboMarker1, Me.GetSelectedMarkerSet1(), True, CStr(value))
        End If
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerSetName2", value) Then
            'Ensure the markerset is available. Note that is doesn't necessarily make it selectable.
            'It is dependent on conditional configuration.
            Me.RepopulateMarkerSetList(cboMarkerSet2, CStr(value))
        End If
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerName2", value) Then
            'Ensure the marker is located in the appropriate marker-set.
            Me.RepopulateMarkerList(cboMarker2, Me.GetSelectedMarkerSet2(), True, CStr(value))
        End If
    End Sub

End Class
