' Lets the user pick a device and one of its channels from two drop-downs, and copies the chosen
' names to and from a data variable's Device and Channel properties. ResetUIToDefaults fills the
' device list, and choosing a device rebuilds the channel list through PopuplateChannelsList.
' ConfigureUIFromVariable selects both by name. Text comparison makes these name matches
' case-insensitive, so "dev1" matches "DEV1".
Option Compare Text

Imports System.Text

Class AsyncDeviceDataSelector
    Inherits VariableSelector

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Overrides Sub ResetUIToDefaults()
        ' Populate the Device drop-down list.
        cboDeviceSelect.Items.Clear()
        ' Both lists are emptied, so the channel list stays empty until a device is selected.
        cboChannelSelect.Items.Clear()

        Dim objectType As New StringBuilder(256)
        Dim buffer As New StringBuilder(256)

        ' Combo positions follow device indices 0 to count-1, which lets the other methods use
        ' SelectedIndex directly as a device index.
        For i = 0 To ADD_GetDeviceCount(-1) - 1
            Dim devType As Integer = ADD_GetDeviceType(-1, i)
            DEV_GetTypeString(devType, objectType)
            ADD_GetDeviceName(-1, i, buffer)
            Me.cboDeviceSelect.Items.Add(buffer.ToString() + " ")
        Next i

    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        Dim selDevIndex As Integer = Me.cboDeviceSelect.SelectedIndex
        Dim selChannelIndex As Integer = Me.cboChannelSelect.SelectedIndex
        ' Nothing is written unless both a device and a channel are selected, and the variable
        ' then keeps whatever properties it had.
        If selDevIndex < 0 Or selChannelIndex < 0 Then
            Return
        End If

        Dim buffer As New StringBuilder(256)

        ' Names are read again from the device by index rather than taken from the combo text.
        ADD_GetDeviceName(-1, selDevIndex, buffer)
        DataVariable_SetProperty(handle, "Device", buffer.ToString())

        ADD_GetDeviceChannelName(-1, selDevIndex, selChannelIndex, buffer)
        DataVariable_SetProperty(handle, "Channel", buffer.ToString())
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        ResetUIToDefaults()
        Dim selDeviceName As Object = Nothing
        DataVariable_GetProperty(handle, "Device", selDeviceName)

        ' If no device name matches, nothing is selected and the channel list stays empty.
        For i = 0 To ADD_GetDeviceCount(-1) - 1
            Dim buffer As New StringBuilder(256)
            ADD_GetDeviceName(-1, i, buffer)
            If (buffer.ToString() = selDeviceName.ToString()) Then
                ' Setting the index can fire the device handler, which fills the channels with
                ' nothing selected; the explicit call after it refills them and selects the stored
                ' channel.
                Me.cboDeviceSelect.SelectedIndex = i
                DataVariable_GetProperty(handle, "Channel", selDeviceName)
                PopuplateChannelsList(selDeviceName.ToString())
                Exit For
            End If
        Next i
        MyBase.ConfigureUIFromVariable(handle)
    End Sub

    Private Sub cboDeviceSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDeviceSelect.SelectedIndexChanged
        PopuplateChannelsList(Nothing)
    End Sub

    Private Sub PopuplateChannelsList(ByVal SelectedChannel As String)
        Dim i As Integer = Me.cboDeviceSelect.SelectedIndex
        If i = -1 Then
            Return
        End If

        Me.cboChannelSelect.Items.Clear()

        Dim selChannelIndex As Integer = -1
        Dim buffer As New StringBuilder(256)

        Me.cboChannelSelect.Items.Clear()
        Dim numChannels As Integer = ADD_GetDeviceChannelCount(-1, i)
        For j = 0 To numChannels - 1
            ADD_GetDeviceChannelName(-1, i, j, buffer)
            cboChannelSelect.Items.Add(buffer.ToString())
            ' With no channel to match, every channel is listed and the selection stays -1; if
            ' several names match, the last index wins.
            If (StrLen(SelectedChannel) > 0) Then
                If (SelectedChannel = buffer.ToString()) Then
                    selChannelIndex = j
                End If
            End If
        Next j
        Me.cboChannelSelect.SelectedIndex = selChannelIndex
    End Sub
End Class
