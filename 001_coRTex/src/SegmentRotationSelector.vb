''' <summary>
''' Lets the user pick an Euler angle order and then a component from a second combo whose entries
''' follow that order. Orders at index 0–5 list plain X, Y, Z, while orders 6–11 list their three
''' axes from a lookup table, with the repeated axis suffixed "2". The order is written to and read
''' from a data variable's "EulerOrder" property through a native handle, one-based on that side.
''' </summary>
Friend Class SegmentRotationSelector

    Private Sub cboAngleOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAngleOrder.SelectedIndexChanged
        UpdateAngleCombo()
    End Sub

    Private Sub UpdateAngleCombo()
        ' Rows are indexed by cboAngleOrder.SelectedIndex, and only rows 6–11 are read below.
        Dim strXYZOrder(11, 2) As String
        strXYZOrder(0, 0) = "Z"
        strXYZOrder(0, 1) = "Y"
        strXYZOrder(0, 2) = "X"

        strXYZOrder(1, 0) = "X"
        strXYZOrder(1, 1) = "Y"
        strXYZOrder(1, 2) = "Z"

        strXYZOrder(2, 0) = "Y"
        strXYZOrder(2, 1) = "X"
        strXYZOrder(2, 2) = "Z"

        strXYZOrder(3, 0) = "Y"
        strXYZOrder(3, 1) = "Z"
        strXYZOrder(3, 2) = "X"

        strXYZOrder(4, 0) = "Z"
        strXYZOrder(4, 1) = "X"
        strXYZOrder(4, 2) = "Y"

        strXYZOrder(5, 0) = "X"
        strXYZOrder(5, 1) = "Z"
        strXYZOrder(5, 2) = "Y"

        strXYZOrder(6, 0) = "X"
        strXYZOrder(6, 1) = "Y"
        strXYZOrder(6, 2) = "X2"

        strXYZOrder(7, 0) = "X"
        strXYZOrder(7, 1) = "Z"
        strXYZOrder(7, 2) = "X2"

        strXYZOrder(8, 0) = "Y"
        strXYZOrder(8, 1) = "Z"
        strXYZOrder(8, 2) = "Y2"

        strXYZOrder(9, 0) = "Y"
        strXYZOrder(9, 1) = "X"
        strXYZOrder(9, 2) = "Y2"

        strXYZOrder(10, 0) = "Z"
        strXYZOrder(10, 1) = "X"
        strXYZOrder(10, 2) = "Z2"

        strXYZOrder(11, 0) = "Z"
        strXYZOrder(11, 1) = "Y"
        strXYZOrder(11, 2) = "Z2"

        Dim intSelected As Integer = cboAngleOrder.SelectedIndex
        Dim intXYZSelection As Integer = cboXYZ.SelectedIndex

        cboXYZ.Items.Clear()

        If intSelected < 6 Then
            cboXYZ.Items.Add("X")
            cboXYZ.Items.Add("Y")
            cboXYZ.Items.Add("Z")
        Else
            ' For example, index 8 yields Y, Z, Y2.
            cboXYZ.Items.Add(strXYZOrder(intSelected, 0))
            cboXYZ.Items.Add(strXYZOrder(intSelected, 1))
            cboXYZ.Items.Add(strXYZOrder(intSelected, 2))
        End If

        cboXYZ.SelectedIndex = intXYZSelection
    End Sub

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()

        cboAngleOrder.SelectedIndex = 0

        ' Called explicitly because setting an index that is already 0 raises no
        ' SelectedIndexChanged.
        UpdateAngleCombo()
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)

        ' Stored one-based, so index 0 is saved as 1.
        EVaRT_dll_Declarations.DataVariable_SetProperty(handle, "EulerOrder", cboAngleOrder.SelectedIndex + 1)
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)

        Dim objValue As Object = Nothing

        If EVaRT_dll_Declarations.DataVariable_GetProperty(handle, "EulerOrder", objValue) Then
            ' Converts back to zero-based; a changed index also refills cboXYZ through the event
            ' handler.
            cboAngleOrder.SelectedIndex = CInt(objValue) - 1
        End If
    End Sub

End Class
