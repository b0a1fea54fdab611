' Shows the motion-capture gloves with their connection state and the driver addresses behind
' them, and lets the user connect the checked gloves or reset the checked drivers. RefreshMe
' rebuilds both lists from the MocapDevices_ functions, and Activated puts back the check marks
' that the rebuild wipes. A connect click copies the attempt count and the check marks into
' fields, then ConnectFunction runs on a worker thread and touches controls only through Invoke.
' It finishes with RefreshMain, which needs SetDevicesControl to have been called. Under Option
' Compare Text, every = comparison of strings here ignores case.
Option Compare Text
Imports System.Threading
Imports System.Text
Imports System.Management

Friend Class CybergloveConnectForm
    Dim strServerAddresses() As String = {}
    Dim ConnectThread As System.Threading.Thread = Nothing
    Dim ConnectRetries As Integer = 1

    ''' <summary>
    ''' ConnectFunction sets this False at the start, then True after a pass in which no checked
    ''' glove failed to enable; RefreshMain reads it to decide whether to hide.
    ''' </summary>
    Dim bAllAreConnected As Boolean
    ''' <summary>
    ''' ConnectFunction makes this index + 1 attempts; each connect click overwrites it from
    ''' ComboBox1.
    ''' </summary>
    Dim nSelectedIndex As Integer = 2
    ''' <summary>
    ''' Copied from the glove check marks on each connect click, indexed by device.
    ''' </summary>
    Dim bGloveChecked() As Boolean = {}

    Private MyDevicesControl As DevicesControl

#Region "Routine Dealing with calling this screen"
    Public Sub SetDevicesControl(ByRef Devices As DevicesControl)
        Me.MyDevicesControl = Devices
    End Sub

    Public Delegate Sub RefreshDevices()

    ''' <summary>
    ''' When called off the control's thread, this re-invokes itself on that thread; Busy stops a
    ''' second marshaled call while one is running and is cleared after the refresh.
    ''' </summary>
    Private Sub RefreshMain()
        Static Busy As Boolean = False
        If Me.MyDevicesControl.InvokeRequired Then
            If (Not Busy) Then
                Busy = True
                Dim d As New RefreshDevices(AddressOf RefreshMain)
                Me.MyDevicesControl.Invoke(d)
            End If
        Else
            Me.RefreshMe()
            MyDevicesControl.RebuildMe()
            Busy = False
        End If
        ' This runs on both branches: the form hides only when CheckBox1 is ticked and the last
        ' connect run left every checked glove enabled.
        If (CheckBox1.Checked And bAllAreConnected) Then
            Me.Hide()
        Else
            Me.Focus()
        End If
    End Sub


    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Hide()
    End Sub
#End Region

    ''' <summary>
    ''' Both lists are rebuilt from scratch: one glove entry per device with a Connected or Not
    ''' Connected suffix, and one server entry per distinct driver address. For three gloves where
    ''' two share an address, the server list gets two entries in first-seen order.
    ''' </summary>
    Private Sub RefreshMe()
        Me.ListBoxGloves.Items.Clear()
        Me.ListBoxServers.Items.Clear()
        ' An upper bound of -1 gives a zero-length array, so the duplicate search starts empty.
        ReDim strServerAddresses(-1)
        Dim nMocapDeviceNum As Integer = MocapDevices_GetNumberOfDevices(False)
        For nGloveIDX As Integer = 0 To nMocapDeviceNum - 1
            Dim IPAddressBuilder As New System.Text.StringBuilder(255)
            Dim GloveNameBuilder As New System.Text.StringBuilder(255)

            MocapDevices_GetDeviceName(nGloveIDX, GloveNameBuilder)
            Dim sGloveString As String

            sGloveString = GloveNameBuilder.ToString()
            If (MocapDevices_IsEnabled(nGloveIDX) <> 0) Then
                sGloveString &= " - Connected"
            Else
                sGloveString &= " - Not Connected"
            End If


            ListBoxGloves.Items.Add(sGloveString)

            Dim bInServerList As Boolean = False
            ' A glove whose address call returns 0 or less adds no server entry.
            If MocapDevices_GetGloveDriverAddress(nGloveIDX, IPAddressBuilder) > 0 Then
                For nServerIDX As Integer = 0 To strServerAddresses.Length - 1
                    If (strServerAddresses(nServerIDX) = IPAddressBuilder.ToString()) Then
                        bInServerList = True
                    End If
                Next
                If (Not bInServerList) Then
                    ' The array grows by one slot for the new address, which keeps it in step with
                    ' ListBoxServers.
                    ReDim Preserve strServerAddresses(strServerAddresses.Length)
                    strServerAddresses(strServerAddresses.Length - 1) = IPAddressBuilder.ToString()
                    ListBoxServers.Items.Add(IPAddressBuilder.ToString())
                End If
            End If
            ListBoxGloves.SelectedIndex = -1
            Cursor = System.Windows.Forms.Cursors.Default
        Next

    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus. The glove check marks are kept across the rebuild.
    ''' </summary>
    Private Sub CybergloveConnectForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The snapshot is taken first because rebuilding the items drops their check states.
        Dim bChecked() As Boolean = GloveCheckMarks()
        Me.RefreshMe()
        ' Math.Min keeps indices valid if the device count changed; any extra gloves come back
        ' unchecked.
        For nIDX As Integer = 0 To Math.Min(bChecked.Length, Me.ListBoxGloves.Items.Count) - 1
            Me.ListBoxGloves.SetItemChecked(nIDX, bChecked(nIDX))
        Next
    End Sub
    ''' <summary>
    ''' The glove list's check marks, by index.
    ''' </summary>
    Private Function GloveCheckMarks() As Boolean()
        ' An upper bound of Count - 1 gives a zero-length array for an empty list.
        Dim bChecked(Me.ListBoxGloves.Items.Count - 1) As Boolean
        For nIDX As Integer = 0 To bChecked.Length - 1
            bChecked(nIDX) = Me.ListBoxGloves.GetItemChecked(nIDX)
        Next
        Return bChecked
    End Function

    Private Sub CybergloveConnectForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("1")
        Me.ComboBox1.Items.Add("2")
        Me.ComboBox1.Items.Add("3")
        Me.ComboBox1.Items.Add("4")
        Me.ComboBox1.Items.Add("5")
        Me.ComboBox1.Items.Add("6")
        ' Index 1 selects "2", so a first connect makes two attempts.
        Me.ComboBox1.SelectedIndex = 1
        Me.RefreshMe()
        For nServerIDX As Integer = 0 To Me.ListBoxGloves.Items.Count - 1
            Me.ListBoxGloves.SetItemChecked(nServerIDX, True)
        Next
    End Sub

    ''' <summary>
    ''' This is the worker body started by btnConnectAll_Click. Each pass enables every checked
    ''' glove that is not yet enabled and waits five seconds per glove before rechecking. The loop
    ''' ends after a pass with no failure or when attempts run out. Me.Invoke blocks until the UI
    ''' thread has run each lambda.
    ''' </summary>
    Private Sub ConnectFunction()
        ' For example, combo index 1 gives 2 attempts; a glove still disabled after both passes
        ' leaves TextBoxTries at 0.
        Dim nAttempts As Integer = nSelectedIndex + 1
        bAllAreConnected = False
        Me.Invoke(Sub() Me.Cursor = System.Windows.Forms.Cursors.WaitCursor)
        Dim nMocapDeviceNum As Integer = MocapDevices_GetNumberOfDevices(False)
        While ((Not bAllAreConnected) And (nAttempts > 0))

            Me.Invoke(Sub() Me.TextBoxTries.Text = nAttempts.ToString())
            bAllAreConnected = True
            For nGloveIDX As Integer = 0 To nMocapDeviceNum - 1
                ' Uses the check marks copied at the connect click, by index. The device count is
                ' read once, before the loop.
                If (nGloveIDX < bGloveChecked.Length AndAlso bGloveChecked(nGloveIDX)) Then
                    Me.Invoke(Sub() Me.ListBoxGloves.SelectedIndex = nGloveIDX)
                    Dim GloveNameBuilder As New System.Text.StringBuilder(256)
                    MocapDevices_GetDeviceName(nGloveIDX, GloveNameBuilder)

                    ' A locally managed device is enabled directly; any other device gets a UDP
                    ' enable packet at its driver address.
                    If MocapDevices_IsEnabled(nGloveIDX) = 0 Then
                        If MocapDevices_ManagedLocally(nGloveIDX) <> 0 Then
                            MocapDevices_Enable(nGloveIDX, True)
                        Else
                            SendEnableBroadcast(nGloveIDX, True)
                        End If

                        ' This blocks the worker, not the UI, while the device comes up.
                        Sleep(5000)
                        If MocapDevices_IsEnabled(nGloveIDX) <> 0 Then
                            Me.Invoke(Sub()

                                          Me.ListBoxGloves.Items(nGloveIDX) = GloveNameBuilder.ToString() & " - Connected"

                                      End Sub)

                        Else
                            bAllAreConnected = False
                        End If
                    Else
                        ' An already enabled glove skips the deselect below, so the selection
                        ' stays on it until the next glove is selected.
                        Continue For
                    End If

                    Me.Invoke(Sub() Me.ListBoxGloves.SelectedIndex = -1)
                End If
            Next

            nAttempts -= 1
        End While
        Me.Invoke(Sub() Me.TextBoxTries.Text = nAttempts.ToString())
        Me.Invoke(Sub() Me.Cursor = System.Windows.Forms.Cursors.Default)
        ' RefreshMain rebuilds the lists and may hide the form, based on bAllAreConnected.
        Me.Invoke(Sub() Me.RefreshMain())
        Me.Invoke(Sub() Me.btnConnectAll.Text = "Connect Selected Gloves")
    End Sub
    Private Sub btnConnectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectAll.Click

        Try
            ' The button toggles: while a connect thread is alive, a click aborts it and restores
            ' the idle state instead of starting another thread.
            If ConnectThread IsNot Nothing Then
                If ConnectThread.IsAlive Then
                    ConnectThread.Abort()
                    Me.ListBoxGloves.SelectedIndex = -1
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.btnConnectAll.Text = "Connect Selected Gloves"
                    ConnectThread = Nothing
                    Return
                Else
                    ConnectThread = Nothing

                End If
            End If
            ' The worker reads these copies rather than the controls, so edits made during a run
            ' do not affect it.
            nSelectedIndex = ComboBox1.SelectedIndex
            bGloveChecked = GloveCheckMarks()
            Me.btnConnectAll.Text = "Cancel Connect"
            ConnectThread = New System.Threading.Thread(New ThreadStart(AddressOf ConnectFunction))
            ConnectThread.Start()

        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
        Me.Focus()
    End Sub


    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim nMocapDeviceNum As Integer = MocapDevices_GetNumberOfDevices(False)

            ' For each checked server, every glove at that address is disabled both directly and
            ' by broadcast. Then the driver is restarted locally for localhost, or sent a reset
            ' packet.
            For Each element In ListBoxServers.CheckedItems
                For nGloveIDX As Integer = 0 To nMocapDeviceNum - 1
                    Dim IPAddressBuilder As New System.Text.StringBuilder(256)

                    MocapDevices_GetGloveDriverAddress(nGloveIDX, IPAddressBuilder)

                    If IPAddressBuilder.ToString() = element.ToString Then
                        MocapDevices_Enable(nGloveIDX, False)
                        SendEnableBroadcast(nGloveIDX, False)
                    End If

                Next
                If element.ToString().ToLower() = "localhost" Then
                    MocapDevices_StartDeviceDriver(2)
                Else
                    SendResetBroadcast(element.ToString())
                End If

            Next
            ' The drivers get two seconds before this form and the main form's panels are rebuilt.
            Sleep(2000)
            Me.RefreshMe()
            coRTex.MainForm.ctlDevicesPanel.RebuildMe()
            coRTex.MainForm.ctlLiveModeDashBoard.m_RecordSettingsForm.RefreshMe()


        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
        Me.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

End Class
