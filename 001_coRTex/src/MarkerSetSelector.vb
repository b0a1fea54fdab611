''' <summary>
''' Adds a marker set choice to a variable selector. RepopulateMarkerSetList fills the combo and
''' selects the given name. Resetting selects the main marker set reported by the DLL. The chosen
''' set's name, not its index, is stored on the data variable as "MarkerSetName". Each change of
''' selection calls the overridable MarkerSetChanged hook for subclasses.
''' </summary>
Friend Class MarkerSetSelector
    Inherits VariableSelector

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns -1 when nothing is selected.
    ''' </summary>
    Protected Function GetSelectedMarkerSet() As Integer
        Return cboMarkerSet.SelectedIndex
    End Function

    Private Sub cboMarkerSet_DropDown(sender As Object, e As EventArgs) Handles cboMarkerSet.DropDown
        ' Passing Nothing rebuilds the list without naming a set to select.
        RepopulateMarkerSetList(cboMarkerSet, Nothing)
    End Sub

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()

        ' A result of -1 means there is no main marker set, so the list is rebuilt with no
        ' preferred name.
        Dim mainSet As Integer = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        If mainSet <> -1 Then

            ' The native call writes the set name into this 256-character buffer.
            Dim MainMarkerSetName As New Text.StringBuilder(256)
            EVaRT_dll_Declarations.Orion_GetMarkerSetName(CONTEXT_THIS, mainSet, MainMarkerSetName)
            RepopulateMarkerSetList(cboMarkerSet, MainMarkerSetName.ToString())

        Else

            RepopulateMarkerSetList(cboMarkerSet, Nothing)

        End If
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)
        Dim selected As DevComponents.Editors.ComboItem = DirectCast(cboMarkerSet.SelectedItem, DevComponents.Editors.ComboItem)

        ' With no selection the stored MarkerSetName is left as it was.
        If selected IsNot Nothing Then
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, "MarkerSetName", selected.Text)
        End If
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)
        Dim tempval As Object = Nothing

        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "MarkerSetName", tempval) Then
            RepopulateMarkerSetList(cboMarkerSet, CStr(tempval))
        End If
    End Sub

    ''' <summary>
    ''' Empty here; subclasses override it to react to the set chosen in the combo.
    ''' </summary>
    Protected Overridable Sub MarkerSetChanged()

    End Sub

    Private Sub cboMarkerSet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMarkerSet.SelectedIndexChanged
        MarkerSetChanged()
    End Sub
End Class
