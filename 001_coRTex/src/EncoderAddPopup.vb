' Lets the user set the serial settings of one COM encoder and sends them to the device through
' EVaRT_dll_Declarations calls keyed by the encoder's Handle. SetEditTarget or ShowOrPop first
' fills the combo boxes, then SetEditTargetToCurrentSettings sends the selected baud, parity, stop
' bits and protocol. ReadExtras loads the defaults for those four lists from the form's config,
' and WriteExtras saves the current selections back. OK also sets the port name and refreshes the
' devices panel, while Cancel and closing remove the live encoder device; a user close only hides
' the form so it can be shown again.
Imports System.Text
Imports coRTex.CortexDeclarations
Imports coRTex.EVaRT_dll_Declarations

Friend Class EncoderAddPopup
Inherits coRTex.SmartForm

    Public EditTarget As coRTex.EncoderClasses.COMEncoder

    Dim szPortNames(-1) As String
    Dim sDefaultBaud As String
    Dim sDefaultStopBits As String
    Dim sDefaultParity As String
    Dim sDefaultProtocol As String

    ''' <summary>
    ''' The fallback values apply when a key is absent. Each must match an item's text, because
    ''' PopulateComboBoxValues selects the defaults with FindString.
    ''' </summary>
    Protected Overrides Sub ReadExtras(ByVal reader As coRTex.ConfigFileReader)
        sDefaultBaud = reader.ReadValue("DefaultBaud", "38400")
        sDefaultStopBits = reader.ReadValue("DefaultStopBits", "1")
        sDefaultParity = reader.ReadValue("DefaultParity", "NONE")
        sDefaultProtocol = reader.ReadValue("DefaultProtocol", "FUJINON")
    End Sub

    ''' <summary>
    ''' If a combo has no selection, nothing is written for its key.
    ''' </summary>
    Protected Overrides Sub WriteExtras(ByVal writer As coRTex.ConfigFileWriter)
        If ComboBoxBaudRate.SelectedItem IsNot Nothing Then writer.WriteValue("DefaultBaud", ComboBoxBaudRate.SelectedItem.ToString())
        If ComboBoxStopBits.SelectedItem IsNot Nothing Then writer.WriteValue("DefaultStopBits", ComboBoxStopBits.SelectedItem.ToString())
        If ComboBoxParity.SelectedItem IsNot Nothing Then writer.WriteValue("DefaultParity", ComboBoxParity.SelectedItem.ToString())
        If ComboBoxProtocol.SelectedItem IsNot Nothing Then writer.WriteValue("DefaultProtocol", ComboBoxProtocol.SelectedItem.ToString())
    End Sub

    ''' <summary>
    ''' Sends the current selections to the new target at once, filling the lists first if they are
    ''' empty.
    ''' </summary>
    Public Sub SetEditTarget(ByRef Target As coRTex.EncoderClasses.COMEncoder)
        EditTarget = Target
        SetEditTargetToCurrentSettings()
    End Sub

    Private Sub PopulateComboBoxValues()
        If EditTarget Is Nothing Then Exit Sub
        If ComboBoxBaudRate.Items.Count > 0 Then          ' If more than one device has been added, lists will already be populated and we don't want to do it again
            ' Only the COM port is re-selected from the target here. Baud, parity, stop bits and
            ' protocol keep the selections the lists already have.
            ComboBoxCOMPort.SelectedIndex = ComboBoxCOMPort.FindString(EditTarget.ComPort.Name)
            Exit Sub
        End If

        If ComboBoxCOMPort.Items.Count = 0 Then
            Dim i As Int32
            ' With no serial ports the array stays empty, so the lookup is retried on the next
            ' population.
            If szPortNames.Length = 0 Then GetPortNames()
            For i = 0 To szPortNames.Length - 1
                ComboBoxCOMPort.Items.Add(szPortNames(i))
            Next
        End If
        ' FindString returns -1 when the target's port name is not listed, which leaves no port
        ' selected.
        ComboBoxCOMPort.SelectedIndex = ComboBoxCOMPort.FindString(EditTarget.ComPort.Name)

        If ComboBoxBaudRate.Items.Count = 0 Then
            ComboBoxBaudRate.Items.Add("256000")
            ComboBoxBaudRate.Items.Add("128000")
            ComboBoxBaudRate.Items.Add("115200")
            ComboBoxBaudRate.Items.Add("57600")
            ComboBoxBaudRate.Items.Add("56000")
            ComboBoxBaudRate.Items.Add("38400")
            ComboBoxBaudRate.Items.Add("19200")
            ComboBoxBaudRate.Items.Add("14400")
            ComboBoxBaudRate.Items.Add("9600")
            ComboBoxBaudRate.Items.Add("4800")
            ComboBoxBaudRate.Items.Add("2400")
            ComboBoxBaudRate.Items.Add("1200")
        End If
        ComboBoxBaudRate.SelectedIndex = ComboBoxBaudRate.FindString(sDefaultBaud)

        If ComboBoxParity.Items.Count = 0 Then
            ComboBoxParity.Items.Add("NONE")
            ComboBoxParity.Items.Add("ODD")
            ComboBoxParity.Items.Add("EVEN")
        End If
        ComboBoxParity.SelectedIndex = ComboBoxParity.FindString(sDefaultParity)

        If ComboBoxStopBits.Items.Count = 0 Then
            ComboBoxStopBits.Items.Add("1")
            ComboBoxStopBits.Items.Add("1.5")
            ComboBoxStopBits.Items.Add("2")
        End If
        ComboBoxStopBits.SelectedIndex = ComboBoxStopBits.FindString(sDefaultStopBits)

        If ComboBoxProtocol.Items.Count = 0 Then
            ComboBoxProtocol.Items.Add("TP4MM")
            ComboBoxProtocol.Items.Add("TP6")
            ComboBoxProtocol.Items.Add("RADAMEC_D1")
            ComboBoxProtocol.Items.Add("VINTEN")
            ComboBoxProtocol.Items.Add("FUJINON")
            ComboBoxProtocol.Items.Add("CANON_E_S")
            ComboBoxProtocol.Items.Add("MO_SYS")
        End If
        ' Protocol is selected last. When this changes the index,
        ' ComboBoxProtocol_SelectedIndexChanged overwrites the baud, parity and stop-bit defaults
        ' chosen above; the FUJINON default (index 4) gives 38400, NONE and 1.
        ComboBoxProtocol.SelectedIndex = ComboBoxProtocol.FindString(sDefaultProtocol)


    End Sub

    Public Sub ShowOrPop()
        PopulateComboBoxValues()
        SetEditTargetToCurrentSettings()
        Me.Show()
        Me.Focus()
    End Sub

    Public Function GetPortNames() As String()
        ' Sizing to Count - 1 fits the array exactly; zero ports gives ReDim(-1), which is an
        ' empty array.
        ReDim szPortNames(My.Computer.Ports.SerialPortNames.Count - 1)
        My.Computer.Ports.SerialPortNames.CopyTo(szPortNames, 0)
        Return szPortNames
    End Function

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        coRTex.EVaRT_dll_Declarations.Encoder_RemoveLiveEncoderDevice(EditTarget.Handle)
        Me.Hide()                       ' Rest of work is done by FormClosing event if user has clicked the X
    End Sub

    Private Sub SetEditTargetToCurrentSettings()
        If EditTarget Is Nothing Then Exit Sub
        PopulateComboBoxValues()
        Dim iBaudRate, iParity, iProtocol, iStopBits As Int32
        Dim szName As StringBuilder = New StringBuilder(MAX_PATH)

        ' Baud is sent as the numeric value of the item's text, so "38400" becomes 38400.
        iBaudRate = Convert.ToInt32(ComboBoxBaudRate.SelectedItem.ToString())
        coRTex.EVaRT_dll_Declarations.Encoder_SetBaudRate(iBaudRate, EditTarget.Handle)
        ' Parity and stop bits are sent as list positions: NONE/ODD/EVEN are 0/1/2, and 1/1.5/2
        ' stop bits are 0/1/2. Reordering the Items.Add calls changes the values sent.
        iParity = ComboBoxParity.SelectedIndex
        coRTex.EVaRT_dll_Declarations.Encoder_SetParity(iParity, EditTarget.Handle)
        iStopBits = ComboBoxStopBits.SelectedIndex
        coRTex.EVaRT_dll_Declarations.Encoder_SetStopBits(iStopBits, EditTarget.Handle)
        coRTex.EVaRT_dll_Declarations.Encoder_GetReferenceName(szName, EditTarget.Handle)
        ' Protocol codes start at 1: TP4MM sends 1, FUJINON (index 4) sends 5 and MO_SYS sends 7.
        iProtocol = ComboBoxProtocol.SelectedIndex + 1
        coRTex.EVaRT_dll_Declarations.Encoder_SetProtocol(iProtocol, EditTarget.Handle)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If EditTarget Is Nothing Then Exit Sub
        ' The port name is set only when a port is selected, and before the other settings are
        ' pushed.
        If ComboBoxCOMPort.SelectedItem IsNot Nothing Then coRTex.EVaRT_dll_Declarations.Encoder_SetPortName(ComboBoxCOMPort.SelectedItem.ToString(), EditTarget.Handle)
        SetEditTargetToCurrentSettings()

        ' Runs only after every setting has been sent to the device.
        MainForm.ctlDevicesPanel.RebuildMe()

        EditTarget.PopulateValues()
        Me.Hide()                       ' Rest of work is done by FormClosing event if user has clicked the X
    End Sub

    Private Sub EncoderAddPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every close reason, so the live device is removed even when the application,
        ' not the user, closes the form.
        If EditTarget IsNot Nothing Then coRTex.EVaRT_dll_Declarations.Encoder_RemoveLiveEncoderDevice(EditTarget.Handle)
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            ' Cancelling a user close keeps this form instance alive for the next ShowOrPop.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub ComboBoxProtocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxProtocol.SelectedIndexChanged
        ' Picks serial settings for the chosen protocol by list position. FUJINON (4) gives
        ' 38400/NONE/1, CANON_E_S (5) gives 19200/EVEN/1, and MO_SYS (6) gives 57600/ODD/1. These
        ' indices depend on the Items.Add order in PopulateComboBoxValues.
        Select Case ComboBoxProtocol.SelectedIndex
            Case -3
                ComboBoxBaudRate.SelectedIndex = 5
                ComboBoxParity.SelectedIndex = 1
                ComboBoxStopBits.SelectedIndex = 0
            Case 4
                ComboBoxBaudRate.SelectedIndex = 5
                ComboBoxParity.SelectedIndex = 0
                ComboBoxStopBits.SelectedIndex = 0
            Case 5
                ComboBoxBaudRate.SelectedIndex = 6
                ComboBoxParity.SelectedIndex = 2
                ComboBoxStopBits.SelectedIndex = 0
            Case 6
                ComboBoxBaudRate.SelectedIndex = 3
                ComboBoxParity.SelectedIndex = 1
                ComboBoxStopBits.SelectedIndex = 0
            ' Every other protocol, and no selection (-1), gets 38400/ODD/1.
            Case Else
                ComboBoxBaudRate.SelectedIndex = 5
                ComboBoxParity.SelectedIndex = 1
                ComboBoxStopBits.SelectedIndex = 0
        End Select
    End Sub
End Class
