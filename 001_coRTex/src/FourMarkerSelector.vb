''' <summary>
''' Adds markers 3 and 4 to the two-marker selector and stores them as MarkerName3/4 and
''' MarkerSetName3/4.
''' </summary>
Friend Class FourMarkerSelector
    'Functions and data for populating/maintaining 
    'commonly used UI elements in Variable dialogs.
    Private Sub cboMarkerSet3_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarkerSet3.DropDown
        Me.RepopulateMarkerSetList(cboMarkerSet3, Nothing)
    End Sub
    Private Sub cboMarker3_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarker3.DropDown
        ' The list follows the set selected when it opens, and gets -1 when no set is chosen.
        Me.RepopulateMarkerList(cboMarker3, Me.GetSelectedMarkerSet3(), True, SelectedItemText(cboMarker3))
    End Sub
    Private Sub cboMarkerSet4_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarkerSet4.DropDown
        Me.RepopulateMarkerSetList(cboMarkerSet4, Nothing)
    End Sub
    Private Sub cboMarker4_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarker4.DropDown
        Me.RepopulateMarkerList(cboMarker4, Me.GetSelectedMarkerSet4(), True, SelectedItemText(cboMarker4))
    End Sub

    ''' <summary>
    ''' Returns -1 when no set is selected.
    ''' </summary>
    Protected Function GetSelectedMarkerSet3() As Integer
        Return Me.cboMarkerSet3.SelectedIndex
    End Function
    Protected Function GetSelectedMarkerSet4() As Integer
        Return Me.cboMarkerSet4.SelectedIndex
    End Function
    Public Overrides Sub ResetUIToDefaults()
        ' The base reset already handles sets 1 and 2 and markers 1 and 2, so this only adds sets
        ' 3 and 4.
        MyBase.ResetUIToDefaults()

        Dim nMainMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        ' -1 means there is no main marker set, and both lists are then filled without a name.
        If nMainMarkerSet <> -1 Then 'No main marker set? (ROM loaded)
            Dim sb As New System.Text.StringBuilder(256)
            ' The set name is written into this 256-character buffer.
            Orion_GetMarkerSetName(CONTEXT_THIS, nMainMarkerSet, sb)
            Me.RepopulateMarkerSetList(cboMarkerSet3, sb.ToString)
            Me.RepopulateMarkerSetList(cboMarkerSet4, sb.ToString)
        Else
            Me.RepopulateMarkerSetList(cboMarkerSet3, Nothing)
            Me.RepopulateMarkerSetList(cboMarkerSet4, Nothing)
        End If

        ' Cleared markers have no selected item, so no MarkerName3 or MarkerName4 is written until
        ' the user chooses one.
        Me.cboMarker3.SelectedIndex = -1
        Me.cboMarker4.SelectedIndex = -1
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        ' The base writes markers 1 and 2 first, so a four-marker variable gets all eight
        ' properties.
        MyBase.ConfigureVariableFromUI(handle)

        'Apply our values:
        Dim item As DevComponents.Editors.ComboItem
        Dim propname As String, value As Object
        item = CType(Me.cboMarker3.SelectedItem, DevComponents.Editors.ComboItem)
        ' An empty box makes no call, so no property is written for it.
        If Not item Is Nothing Then
            propname = "MarkerName3"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
        item = CType(Me.cboMarkerSet3.SelectedItem, DevComponents.Editors.ComboItem)
        If Not item Is Nothing Then
            propname = "MarkerSetName3"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
        item = CType(Me.cboMarker4.SelectedItem, DevComponents.Editors.ComboItem)
        If Not item Is Nothing Then
            propname = "MarkerName4"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
        item = CType(Me.cboMarkerSet4.SelectedItem, DevComponents.Editors.ComboItem)
        If Not item Is Nothing Then
            propname = "MarkerSetName4"
            value = item.Text
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, propname, value)
        End If
    End Sub
    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        ' The base restores markers 1 and 2 first.
        MyBase.ConfigureUIFromVariable(handle)

        'Get any specific properties for this Variable that will indicate marker/marker-set.
        Dim value As Object = Nothing
        ' Set 3 is restored before marker 3 because the marker list reads the selected index of
        ' the set combo.
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerSetName3", value) Then
            'Ensure the markerset is available. Note that is doesn't necessarily make it selectable.
            'It is dependent on conditional configuration.
            Me.RepopulateMarkerSetList(cboMarkerSet3, CStr(value))
        End If
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerName3", value) Then
            'Ensure the marker is located in the appropriate marker-set.
            Me.RepopulateMarkerList(cboMarker3, Me.GetSelectedMarkerSet3(), True, CStr(value))
        End If
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerSetName4", value) Then
            'Ensure the markerset is available. Note that is doesn't necessarily make it selectable.
            'It is dependent on conditional configuration.
            Me.RepopulateMarkerSetList(cboMarkerSet4, CStr(value))
        End If
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerName4", value) Then
            'Ensure the marker is located in the appropriate marker-set.
            Me.RepopulateMarkerList(cboMarker4, Me.GetSelectedMarkerSet4(), True, CStr(value))
        End If
    End Sub

End Class
