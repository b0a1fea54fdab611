' Lets the user pick a COM encoder by its port and stores that port in the variable's EncoderPort
' property. RepopulateEncoderList lists the ComPort of every COMEncoder device in device order.
' The drop-down refreshes this list each time it opens, and ConfigureUIFromVariable uses it to
' select the stored port. Text comparison makes port matching case-insensitive.
Option Compare Text

Imports DevComponents.Editors
Class EncoderSelector
    Inherits VariableSelector


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

#Region "Private functions"
    Protected Sub RepopulateEncoderList(Optional ByVal selectedEncoderPort As String = Nothing)

        Dim selEncoderIndex As Integer = -1
        ' i advances with j, so each combo position equals the device index that DEV_GetDevice
        ' takes later in ConfigureVariableFromUI.
        Dim i As Integer = 0
        cboEncoder.Items.Clear()

        Dim cnt As Integer = DEV_GetDeviceCount(AsyncDeviceType.COMEncoder)
        For j = 0 To cnt - 1
            Dim pAsyncDev As IntPtr = DEV_GetDevice(j, AsyncDeviceType.COMEncoder)
            Dim value As Object = Nothing
            Dim comItem As ComboItem
            DEV_GetPropertyValue(pAsyncDev, "ComPort", value, 1)
            comItem = New ComboItem(value.ToString())
            cboEncoder.Items.Add(comItem)

            ' A port that matches no device, or a Nothing argument, leaves the selection at -1; if
            ' several devices share a port, the last one is selected.
            If (selectedEncoderPort IsNot Nothing) Then
                If (value.ToString() = selectedEncoderPort) Then
                    selEncoderIndex = i
                End If
            End If
            i = i + 1
        Next j
        cboEncoder.SelectedIndex = selEncoderIndex
    End Sub

    Private Sub cboAnalogChannel_DropDown(sender As Object, e As EventArgs) Handles cboEncoder.DropDown
        ' The list is rebuilt on every open so new encoders appear, and the current selection is
        ' kept by its port.
        Dim selectedPort As String = Nothing
        If (cboEncoder.SelectedIndex >= 0) Then
            selectedPort = DirectCast(cboEncoder.Items(cboEncoder.SelectedIndex), ComboItem).Text
        End If
        RepopulateEncoderList(selectedPort)
    End Sub
#End Region

#Region "Protected Methods"

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()
        Me.cboEncoder.SelectedIndex = -1
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)

        'Encoders are specified in the variable by their COM port.
        'In the selector we choose from the list of COM ports for COMEncoders.
        Dim selEncoderIndex As Integer = Me.cboEncoder.SelectedIndex
        ' Returning early after the base call leaves any earlier EncoderPort unchanged when
        ' nothing is chosen or no device exists at that index.
        If (selEncoderIndex < 0) Then
            Return
        End If

        Dim pENcoder As IntPtr = DEV_GetDevice(selEncoderIndex, AsyncDeviceType.COMEncoder)
        If (pENcoder = IntPtr.Zero) Then
            Return
        End If

        Dim value As Object = Nothing
        DEV_GetPropertyValue(pENcoder, "ComPort", value, 1)
        DataVariable_SetProperty(handle, "EncoderPort", value.ToString())

    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)
        Dim encoderPort As Object = Nothing
        ' When the property is missing, the list is not rebuilt and the combo is left as it was.
        If DataVariable_GetProperty(handle, "EncoderPort", encoderPort) Then
            RepopulateEncoderList(CStr(encoderPort))
        End If
    End Sub
#End Region
End Class
