''' <summary>
''' Edits a RecordSettings object: most controls are bound to it through
''' RecordSettingsBindingSource, while the post-trigger max frames and max file size text boxes, the
''' COM trigger checkbox and the port combo write to m_Settings directly in their event handlers.
''' Each time the form becomes visible, RefreshMe reloads the bindings, the two text boxes, the
''' serial port list and the duration label from the settings. Push copies pending control values
''' into the object, Freeze and Thaw toggle GroupBox3, and disposing the form closes the settings'
''' COM port.
''' </summary>
Friend Class RecordingSettingsForm
    Inherits coRTex.SmartForm
    Public m_Settings As RecordSettings = Nothing ' reference to record settings object


    Public Sub New(ByVal settings As RecordSettings)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_Settings = settings
        ' The binding source and m_Settings point at the same instance, so bound edits and the
        ' direct writes below both land in one object.
        RecordSettingsBindingSource.DataSource = m_Settings

    End Sub

    Public Sub RefreshMe()
        ' Passing True re-reads metadata as well as values, picking up fields changed outside the
        ' binding.
        RecordSettingsBindingSource.ResetBindings(True)
        Me.PostTrigger_MaxFrames_TB.SetText(CStr(m_Settings.PostTrigger_MaxFrames))
        Me.PostTrigger_MaxFilesize_TB.SetText(CStr(m_Settings.PostTrigger_MaxFileSize))
        ' Ports are only added, so a port that has gone away stays listed.
        GetSerialPortNames()
        RefreshPostTriggerDuration()
    End Sub

    Private Sub RefreshPostTriggerDuration()
        Dim Duration As Single = 0
        Dim FrameRate As Single = EVaRT_dll_Declarations.Eagle_GetFrameRate()
        Dim Frames As Integer = m_Settings.PostTrigger_MaxFrames
        ' For example, 600 frames at a rate of 120 gives 5; a zero rate leaves Duration at 0
        ' rather than dividing by zero. CInt rounds halves to even, so 2.5 shows as 2 sec.
        If FrameRate <> 0 Then Duration = Frames / FrameRate
        PostTriggerDurationLabel.Text = "(" & CInt(Duration) & " sec)"
    End Sub

    Public Sub Push()
        ' Push data from FORM to BINDING SOURCE
        Dim M As Binding
        ' Call this before reading m_Settings if bound controls may hold edits that have not been
        ' written back yet.
        For Each M In RecordSettingsBindingSource.CurrencyManager.Bindings
            M.WriteValue()
        Next

    End Sub

    Private Sub PostTrigger_MaxFrames_TB_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostTrigger_MaxFrames_TB.Change
        Try
            ' Non-numeric text makes CInt throw, which the Catch absorbs, so the setting keeps its
            ' previous value.
            If StrLen(PostTrigger_MaxFrames_TB.Text) > 0 Then
                m_Settings.PostTrigger_MaxFrames = CInt(PostTrigger_MaxFrames_TB.Text)
            End If
        Catch ex As Exception
        End Try
        ' Writing the stored value back replaces rejected or empty input with the current setting.
        Me.PostTrigger_MaxFrames_TB.SetText(CStr(m_Settings.PostTrigger_MaxFrames))
        RefreshPostTriggerDuration()
    End Sub

    Private Sub PostTrigger_MaxfileSize_TB_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostTrigger_MaxFilesize_TB.Change
        Try
            If StrLen(PostTrigger_MaxFilesize_TB.Text) > 0 Then m_Settings.PostTrigger_MaxFileSize = CInt(PostTrigger_MaxFilesize_TB.Text)
        Catch ex As Exception
        End Try
        Me.PostTrigger_MaxFilesize_TB.SetText(CStr(m_Settings.PostTrigger_MaxFileSize))
    End Sub

    Private Sub RecordingSettingsForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The settings object, not the form, holds the port, so disposal releases it here.
        m_Settings.CloseCOMPort()
    End Sub

    Private Sub RecordingSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then RefreshMe()
    End Sub

    Public Sub Thaw()
        GroupBox3.Enabled = True
    End Sub

    Public Sub Freeze()
        GroupBox3.Enabled = False
    End Sub

    Private Sub ComTriggerEnabledCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComTriggerEnabledCheckBox.CheckedChanged
        m_Settings.COMTriggerEnabled = ComTriggerEnabledCheckBox.Checked
    End Sub


    Private Sub PostTriggerEnabledCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostTriggerEnabledCheckBox.Click
        ' Click is raised after the check state toggles, so the notice appears only when the
        ' feature is being switched on.
        If PostTriggerEnabledCheckBox.Checked Then
            Dim msg As String = _
                "The Post Trigger recording feature is used to record an action after it has occurred. The amount of data recorded is set using the 'Duration' setting in this dialog. Additionally, the 'Max Frames' Post Trigger setting must be set to a value large enough to accommodate  this amount of data. This is a memory intensive operation, and should be set as low as possible to capture the required action."
            MsgBox(msg)
        End If
    End Sub

    Private Sub Record_CyberGlovesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Record_CyberGlovesCheckBox.CheckedChanged

    End Sub

    Private Sub Record_AudioCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Record_AudioCheckBox.CheckedChanged

    End Sub

    Private Sub Record_ReferenceVideoCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Record_ReferenceVideoCheckBox.CheckedChanged

    End Sub

    Private Sub Record_AnalogCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Record_AnalogCheckBox.CheckedChanged

    End Sub

    Private Sub Record_VCCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Record_VCCheckBox.CheckedChanged

    End Sub

    Private Sub Record_EncoderCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Record_AsyncCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Record_AsyncCheckBox.CheckedChanged

    End Sub

    Private Sub ComboBoxComPort_Leave(sender As Object, e As EventArgs) Handles ComboBoxComPort.Leave
        ' The port name is committed only when focus leaves the combo, and the enabled flag is
        ' re-applied alongside it.
        m_Settings.COMTriggerPortName = ComboBoxComPort.Text
        m_Settings.COMTriggerEnabled = ComTriggerEnabledCheckBox.Checked
    End Sub

    Private Sub GetSerialPortNames()
        For Each sp As String In My.Computer.Ports.SerialPortNames
            If Not ComboBoxComPort.Items.Contains(sp) Then ComboBoxComPort.Items.Add(sp)
        Next
    End Sub
End Class
