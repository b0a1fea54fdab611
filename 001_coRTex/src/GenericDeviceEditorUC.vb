' Builds a device editor from the GenericDevice stored in the control's Tag. ConfigureForDevice
' reads the device handle into m_DevicePointer and sets up the action list and button visibility
' from DEV_* queries. The click handlers then use that handle to run an action, remove the device,
' add a child or open calibration. Running an action rebuilds the editor by calling
' ConfigureForDevice again. ConfigureForDevice must run after Tag is set, or the handlers use a
' zero or stale handle.
Imports SylaFen

Public Class GenericDeviceEditor


    ''' <summary>
    ''' Handle of the device being edited; it stays IntPtr.Zero until a GenericDevice Tag supplies a
    ''' nonzero handle.
    ''' </summary>
    Private m_DevicePointer As IntPtr = IntPtr.Zero

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Public Sub ConfigureForDevice()

        'Get the Device pointer to use through this editor
        If TypeOf (Me.Tag) Is GenericDevice Then
            With DirectCast(Tag, GenericDevice)
                m_DevicePointer = .GetHandle
            End With
            'Load the device
            If m_DevicePointer <> IntPtr.Zero Then
                Me.ComboBoxActions.Items.Clear()
                ' One buffer with capacity 256 is passed to every DEV_GetActionName call in the
                ' loop.
                Dim tempString As New Text.StringBuilder(256)
                ' This placeholder sits at combo index 0, so action i is at index i+1, which
                ' btnDoAction_Click undoes.
                Me.ComboBoxActions.Items.Add("Select Action")
                'Load the actions
                Dim NumberOfActions As Integer = DEV_GetActionCount(m_DevicePointer)
                For i As Integer = 0 To NumberOfActions - 1
                    DEV_GetActionName(m_DevicePointer, i, tempString)
                    ComboBoxActions.Items.Add(tempString.ToString)
                Next
                ComboBoxActions.Visible = NumberOfActions > 0
                btnDoAction.Visible = ComboBoxActions.Visible
                ' Index 0 always exists because the placeholder is added even when there are no
                ' actions.
                ComboBoxActions.SelectedIndex = 0

                ' Adding a child is offered only when the reported child type is something other
                ' than GenericDevice.
                Me.btnAddChild.Visible = Not DEV_GetChildType(m_DevicePointer) = AsyncDeviceType.GenericDevice
                Me.btnRemoveDevice.Visible = DEV_CanDestroy(m_DevicePointer) <> 0
                btnCalibrateDevice.Visible = DEV_TypeIsEyeTracker(DEV_GetType(m_DevicePointer)) <> 0

            End If


        End If

    End Sub

    Private Sub UpdateProperties()
        MainForm.ctlDevicesPanel.DevicesTree.UpdateMe()
    End Sub

    Private Sub btnRemoveDevice_Click(sender As Object, e As EventArgs) Handles btnRemoveDevice.Click
        Dim parentNode As TreeNode = Nothing
        ' The parent is read before the destroy call, so reselecting it does not depend on the
        ' tree after removal.
        If MainForm.ctlDevicesPanel.DevicesTree.GetSelectedNode Is Nothing = False Then
            parentNode = MainForm.ctlDevicesPanel.DevicesTree.GetSelectedNode.Parent
        End If
        DEV_DestroyLiveDevice(m_DevicePointer)
        If parentNode Is Nothing = False Then
            Dim parentDevice As GenericDevice = TryCast(parentNode.Tag, GenericDevice)
            If parentDevice Is Nothing = False Then
                MainForm.ctlDevicesPanel.DevicesTree.SetSelectedObject(parentDevice.GetHandle, AddressOf AsyncDevice_TreeObjectIsIntPtr)
                MainForm.ctlDevicesPanel.DevicesTree.GetSelectedNode.Expand()
            End If
        End If
    End Sub


    Private Sub btnDoAction_Click(sender As Object, e As EventArgs) Handles btnDoAction.Click
        Dim nIndex As Integer = ComboBoxActions.SelectedIndex
        ' Index 0 (the placeholder) or -1 (no selection) runs nothing; for example index 2 calls
        ' DEV_DoAction with action 1.
        If nIndex < 1 Then Exit Sub
        'do the selected action
        DEV_DoAction(m_DevicePointer, nIndex - 1)
        UpdateProperties()
        ' Rebuilds the action list and buttons, which also resets the selection to the
        ' placeholder.
        ConfigureForDevice()
    End Sub

    Private Sub btnAddChild_Click(sender As Object, e As EventArgs) Handles btnAddChild.Click
        'Create a Device for the pointer
        If TypeOf (Me.Tag) Is GenericDevice Then
            With DirectCast(Tag, GenericDevice)
                ' Takes the handle from Tag again so the child goes under the current device, even
                ' if ConfigureForDevice has not run since Tag changed.
                m_DevicePointer = .GetHandle
            End With
            'Load the device
            If m_DevicePointer <> IntPtr.Zero Then
                Dim typeToAdd As AsyncDeviceType = DEV_GetChildType(m_DevicePointer)
                AsyncDevice_CreateDevice(typeToAdd, m_DevicePointer)

            End If
        End If
    End Sub

    Private Sub btnCalibrateDevice_Click(sender As Object, e As EventArgs) Handles btnCalibrateDevice.Click
        EyeTrackerCalibrationDialog.Show()
    End Sub

End Class
Friend Class MyDataGridView
    Inherits DataGridView

    ''' <summary>
    ''' Returning False for every key message skips the base grid's own key processing.
    ''' </summary>
    Protected Overrides Function ProcessKeyEventArgs(ByRef m As Message) As Boolean
        Return False
    End Function
End Class
