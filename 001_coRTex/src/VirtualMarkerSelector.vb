' Lets the user pick a virtual marker of the chosen marker set and stores it as the
' "VirtualMarkerName" property of a data variable. Its private RepopulateMarkerList follows the
' same pattern as the segment builder. It switches the main marker set to the selected one and
' lists every virtual marker by name. It then selects the entry whose name matches,
' case-insensitively, and restores the saved set.
Option Compare Text

Friend Class VirtualMarkerSelector
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub RepopulateMarkerList(Optional ByVal selectedMarker As String = Nothing)

        Dim iSaveMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        Dim iMarkerSet As Integer = GetSelectedMarkerSet()
        Orion_SetMainMarkerSet(CONTEXT_THIS, iMarkerSet)

        Dim NumVMarkers As Integer = Model_GetNumberOfVMarkers()
        cboMarker.Items.Clear()

        Dim iSelectedIndex As Integer = -1
        For iMarker As Integer = 0 To NumVMarkers - 1
            Dim OutName As New System.Text.StringBuilder(128)
            Model_GetVMarkerName(iMarker, OutName)
            Dim ci As New DevComponents.Editors.ComboItem(OutName.ToString)
            cboMarker.Items.Add(ci)
            ' The combo index equals the marker index because no entries are placed in front, and
            ' a later duplicate name overrides an earlier match.
            If (selectedMarker IsNot Nothing) AndAlso (selectedMarker = OutName.ToString) Then
                iSelectedIndex = iMarker
            End If
        Next

        If iSelectedIndex <> -1 Then
            cboMarker.SelectedIndex = iSelectedIndex
        End If

        Orion_SetMainMarkerSet(CONTEXT_THIS, iSaveMarkerSet)

    End Sub
    Private Sub cboMarker_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarker.DropDown
        Call RepopulateMarkerList(SelectedItemText(cboMarker))
    End Sub

    Public Overrides Sub ResetUIToDefaults()

        MyBase.ResetUIToDefaults()
        cboMarker.SelectedIndex = -1

    End Sub
    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)

        MyBase.ConfigureVariableFromUI(handle)

        Dim ci As DevComponents.Editors.ComboItem = cboMarker.SelectedItem
        If ci IsNot Nothing Then
            DataVariable_SetProperty(handle, "VirtualMarkerName", ci.Text)
        End If

    End Sub
    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)

        MyBase.ConfigureUIFromVariable(handle)

        Dim oVMarkerName As Object = Nothing
        If DataVariable_GetProperty(handle, "VirtualMarkerName", oVMarkerName) Then
            ' oVMarkerName is an Object passed to a String parameter, so it is converted at the
            ' call.
            Call RepopulateMarkerList(oVMarkerName)
        End If

    End Sub
    Protected Overrides Sub MarkerSetChanged()
        ' Called with no name, so after a marker-set change nothing is selected and the old choice
        ' is not carried over.
        RepopulateMarkerList()
    End Sub

End Class
