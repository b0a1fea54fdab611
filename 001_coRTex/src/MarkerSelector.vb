''' <summary>
''' Lets the user pick one marker from the chosen marker set and stores it as the "MarkerName"
''' property of a data variable. The base class handles the marker set itself. The marker list is
''' rebuilt from that set each time the drop-down opens, when the marker set changes, and when the
''' UI is loaded from a variable.
''' </summary>
Friend Class MarkerSelector
    Inherits MarkerSetSelector

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub cboMarker_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarker.DropDown
        ' The list is rebuilt on every open so it follows the current marker set, and the text of
        ' the current selection is passed back as the name to select.
        Call RepopulateMarkerList(cboMarker, GetSelectedMarkerSet(), False, SelectedItemText(cboMarker))
    End Sub
    Public Overrides Sub ResetUIToDefaults()

        MyBase.ResetUIToDefaults()
        cboMarker.SelectedIndex = -1

    End Sub
    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)

        MyBase.ConfigureVariableFromUI(handle)

        Dim ci As DevComponents.Editors.ComboItem = cboMarker.SelectedItem

        If ci IsNot Nothing Then
            ' The property is written only when an item is selected, so an empty combo leaves the
            ' variable's MarkerName untouched.
            DataVariable_SetProperty(handle, "MarkerName", ci.Text)
        End If

    End Sub
    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)

        MyBase.ConfigureUIFromVariable(handle)

        Dim oSegment As Object = Nothing
        If DataVariable_GetProperty(handle, "MarkerName", oSegment) Then
            Call RepopulateMarkerList(cboMarker, GetSelectedMarkerSet(), False, oSegment)
        End If

    End Sub
    Protected Overrides Sub MarkerSetChanged()
        RepopulateMarkerList(cboMarker, GetSelectedMarkerSet(), False, Nothing)
    End Sub
End Class
