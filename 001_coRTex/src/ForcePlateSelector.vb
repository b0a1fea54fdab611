''' <summary>
''' Adds a force plate choice to a variable selector. The combo lists "Plate 1" to "Plate N", using
''' the plate count from the DLL, and the chosen zero-based index is stored on the data variable as
''' its "PlateIndex" property and read back from there. Each override calls the base version first,
''' so the inherited settings are applied as well.
''' </summary>
Friend Class ForcePlateSelector
    Inherits VariableSelector

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' With 3 plates and selectedPlate 1, the list becomes Plate 1 to Plate 3 with "Plate 2"
    ''' selected; an index of 3 or more, or a negative one, selects nothing.
    ''' </summary>
    Protected Sub RepopulatePlateList(Optional selectedPlate As Integer = 0)
        cboPlates.Items.Clear()

        Dim numPlates As Integer = EVaRT_dll_Declarations.ForcePlates_GetNumberOfPlates()
        For i = 0 To numPlates - 1
            Dim item As DevComponents.Editors.ComboItem = New DevComponents.Editors.ComboItem("Plate " & (i + 1))
            cboPlates.Items.Add(item)
        Next

        If selectedPlate >= 0 AndAlso selectedPlate < numPlates Then
            cboPlates.SelectedIndex = selectedPlate
        End If
    End Sub

    Private Sub cboPlates_DropDown(sender As Object, e As EventArgs) Handles cboPlates.DropDown
        ' Opening the list keeps the current plate, or selects the first plate when none is selected.
        RepopulatePlateList(If(cboPlates.SelectedIndex >= 0, cboPlates.SelectedIndex, 0))
    End Sub

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()
        cboPlates.SelectedIndex = -1
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)
        ' When no plate is chosen the variable's existing PlateIndex is left untouched.
        If cboPlates.SelectedIndex >= 0 Then
            EVaRT_dll_Declarations.DataVariable_SetProperty(handle, "PlateIndex", cboPlates.SelectedIndex)
        End If
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)

        Dim tempval As Object = Nothing

        ' The list is rebuilt only when the variable already has a PlateIndex, and that stored
        ' value is converted to the index to select.
        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "PlateIndex", tempval) Then
            RepopulatePlateList(CInt(tempval))
        End If
    End Sub
End Class
