' Edits the shared trimmed-capture export options in m_Options through checkboxes, radio buttons
' and an up-down control. RefreshMe copies m_Options into the controls whenever the form becomes
' visible or settings are read. ApplyButton_Click copies the controls back when OK or export is
' pressed, so the two must stay mirror images. ReadExtras and WriteExtras move the options to and
' from a config file by key name. The export button applies the options, closes the form and then
' asks the main form to export the loaded capture.
Imports System.Text

Partial Friend Class ExportOptionsForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Exposes the checkbox as text. CStr gives "True" or "False", and CBool accepts those or
    ''' numeric text (nonzero is True). Any other text throws InvalidCastException.
    ''' </summary>
    Public Property AutoLoad() As String
        Get
            Return CStr(cbAutoLoad.Checked)
        End Get
        Set(ByVal value As String)
            cbAutoLoad.Checked = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' Shared, so every instance and any code reading ExportOptionsForm.m_Options sees the same
    ''' options; the form edits this field in place.
    ''' </summary>
    Public Shared m_Options As DataTypes.sTrimCaptureOptions

    ''' <summary>
    ''' Handles no event despite its name; the OK and export handlers call it. Discard checkboxes
    ''' are inverted into Save flags, so a checked Discard Unnamed gives bSaveUnnamedMarkers =
    ''' False.
    ''' </summary>
    Private Sub ApplyButton_Click()
        m_Options.bSaveAllFrames = _Option_Frames_0.Checked
        ' An Indeterminate state counts as selected, just like Checked.
        m_Options.bAutoSelectFrames = Check_AutoSelectFrames.CheckState <> CheckState.Unchecked
        m_Options.bSaveNamedMarkers = True
        m_Options.bSaveUnnamedMarkers = Not DiscardUnnamed_CheckBox.Checked
        m_Options.bSaveVirtualMarkers = Not DiscardVirtual_CheckBox.Checked
        m_Options.bSubSample = SubSample_CheckBox.Checked
        ' Convert.ToInt32 rounds a Decimal to the nearest integer, with ties to even, so 2.5 gives
        ' 2.
        m_Options.iSubSampleStep = Convert.ToInt32(SubSampleStep_UpDown.Value)
        m_Options.bUseExportDir = ExportDirOption.Checked
        m_Options.bTrimVCX = cbTrimVCX.Checked
        m_Options.bTrimANB = cbTrimANB.Checked
        m_Options.bTrimAVI = cbTrimAVI.Checked
        m_Options.bTrimTRC = cbTrimTRC.Checked
        m_Options.bTrimTRB = cbTrimTRB.Checked
        m_Options.bTrimHTR = cbTrimHTR.Checked
        m_Options.bTrimGTR = cbTrimGTR.Checked
        m_Options.bTrimWAV = cbTrimWAV.Checked
        m_Options.bTrimEVT = cbTrimEVT.Checked
        m_Options.bTrimCGV = cbTrimCGV.Checked
        ' bTrimEMR and bSaveNamedMarkers have no control here and are set True on each apply.
        m_Options.bTrimEMR = True
        m_Options.bTrimADD = cbTrimADD.Checked
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CancelButton_Renamed.Click
        Close()
    End Sub

    Private Sub ExportTrimmedCapture_Button_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ExportTrimmedCapture_Button.Click
        ' Options are applied first so ExportTrimmedCapture works from the current choices, and
        ' the form is closed before the export runs.
        ApplyButton_Click()
        Close()

        ' The native call returns 1 when a capture is loaded; any other value shows the message
        ' instead of exporting.
        If EVaRT_dll_Declarations.Orion_Post_CaptureIsLoaded() = 1 Then
            ' The previous cursor is saved so the export ends by restoring it rather than forcing
            ' the default.
            Dim captureExportCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            My.Forms.MainForm.ExportTrimmedCapture()
            System.Windows.Forms.Cursor.Current = captureExportCursor
        Else
            GlobalScope.MsgBox("No capture is loaded to trim.", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles OKButton.Click
        ApplyButton_Click()
        Close()
    End Sub

    Public Sub RefreshMe()
        ' Each discard checkbox takes the inverse of its save flag, matching the inversion in
        ' ApplyButton_Click.
        If m_Options.bSaveUnnamedMarkers Then
            DiscardUnnamed_CheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            DiscardUnnamed_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        If m_Options.bSaveVirtualMarkers Then
            DiscardVirtual_CheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            DiscardVirtual_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        _Option_Frames_0.Checked = m_Options.bSaveAllFrames
        _Option_Frames_1.Checked = m_Options.bSaveAllFrames = False

        ' Only enables the checkbox; when all frames are saved, its enabled state is left as
        ' Option_Frames_Click or the designer set it.
        If m_Options.bSaveAllFrames = False Then
            Check_AutoSelectFrames.Enabled = True
        End If
        If m_Options.bAutoSelectFrames Then
            Check_AutoSelectFrames.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            Check_AutoSelectFrames.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The buffer's MAX_PATH capacity is handed to the native calls. The first call fills it
        ' with the capture file name, and the second reads a ToString copy and overwrites the
        ' buffer with just the directory.
        Dim filenameBuffer As New StringBuilder(MAX_PATH)

        EVaRT_dll_Declarations.Orion_GetCaptureFilename(CAP_POST, filenameBuffer)
        EVaRT_dll_Declarations.Filename_GetDirectory(filenameBuffer.ToString(), filenameBuffer)
        OriginalDirLabel.Text = filenameBuffer.ToString()
        ExportDirLabel.Text = My.Forms.MainForm.ExportsDir
        ExportDirOption.Checked = m_Options.bUseExportDir
        OriginalDirOption.Checked = m_Options.bUseExportDir = False

        cbTrimVCX.Checked = m_Options.bTrimVCX
        cbTrimANB.Checked = m_Options.bTrimANB
        cbTrimAVI.Checked = m_Options.bTrimAVI
        cbTrimTRC.Checked = m_Options.bTrimTRC
        cbTrimTRB.Checked = m_Options.bTrimTRB
        cbTrimHTR.Checked = m_Options.bTrimHTR
        cbTrimGTR.Checked = m_Options.bTrimGTR
        cbTrimWAV.Checked = m_Options.bTrimWAV
        cbTrimEVT.Checked = m_Options.bTrimEVT
        cbTrimCGV.Checked = m_Options.bTrimCGV
        cbTrimADD.Checked = m_Options.bTrimADD

        If m_Options.bSubSample Then
            SubSample_CheckBox.Checked = True
        Else
            SubSample_CheckBox.Checked = False
        End If
        ' Assigning a Value outside the control's Minimum and Maximum throws
        ' ArgumentOutOfRangeException; ReadExtras clamps the step to 1..100 before calling here.
        SubSampleStep_UpDown.Value = m_Options.iSubSampleStep

    End Sub

    Private Sub Option_Frames_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _Option_Frames_0.Click, _Option_Frames_1.Click
        If GlobalScope.g_bInit Then
            ' eventSender is Object, so Checked is resolved late-bound at run time. Nothing
            ' happens until GlobalScope.g_bInit is set.
            If eventSender.Checked Then
                If eventSender Is _Option_Frames_0 Then
                    Check_AutoSelectFrames.Enabled = False
                Else
                    ' Auto-select is enabled only when PostTimeCode_GetStandard returns nonzero;
                    ' otherwise its enabled state is left unchanged.
                    If EVaRT_dll_Declarations.PostTimeCode_GetStandard() <> 0 Then
                        Check_AutoSelectFrames.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' Read export checkboxes config
        m_Options.bSaveAllFrames = reader.ReadValue("SaveAllFrames", True)
        m_Options.bSaveNamedMarkers = reader.ReadValue("SaveNamedMarkers", True)
        m_Options.bSaveUnnamedMarkers = reader.ReadValue("SaveUnnamedMarkers", True)
        m_Options.bSaveVirtualMarkers = reader.ReadValue("SaveVirtualMarkers", True)

        m_Options.bSubSample = reader.ReadValue("SubSample", False)
        m_Options.iSubSampleStep = reader.ReadValue("SubSampleStep", 1)
        ' Clamps the step into 1..100: 0 or -3 becomes 1, 250 becomes 100, and 5 stays 5.
        If m_Options.iSubSampleStep <= 0 Then
            m_Options.iSubSampleStep = 1
        End If
        If m_Options.iSubSampleStep > 100 Then
            m_Options.iSubSampleStep = 100
        End If

        m_Options.bTrimANB = reader.ReadValue("TrimANB", True)
        m_Options.bTrimAVI = reader.ReadValue("TrimAVI", True)
        m_Options.bTrimHTR = reader.ReadValue("TrimHTR", True)
        m_Options.bTrimGTR = reader.ReadValue("TrimGTR", True)
        m_Options.bTrimTRB = reader.ReadValue("TrimTRB", True)
        m_Options.bTrimTRC = reader.ReadValue("TrimTRC", True)
        m_Options.bTrimVCX = reader.ReadValue("TrimVCX", True)
        m_Options.bTrimWAV = reader.ReadValue("TrimWAV", True)
        m_Options.bTrimCGV = reader.ReadValue("TrimCGV", True)
        m_Options.bTrimADD = reader.ReadValue("TrimADD", True)

        ' Pushes the freshly read values into the controls so the form shows them even if it is
        ' already visible.
        RefreshMe()
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        ' Key names must match those read in ReadExtras for a value to round-trip through the
        ' config file.
        writer.WriteValue("SaveAllFrames", m_Options.bSaveAllFrames)
        writer.WriteValue("SaveNamedMarkers", m_Options.bSaveNamedMarkers)
        writer.WriteValue("SaveUnnamedMarkers", m_Options.bSaveUnnamedMarkers)
        writer.WriteValue("SaveVirtualMarkers", m_Options.bSaveVirtualMarkers)
        writer.WriteValue("SubSample", m_Options.bSubSample)
        writer.WriteValue("SubSampleStep", m_Options.iSubSampleStep)
        writer.WriteValue("TrimANB", m_Options.bTrimANB)
        writer.WriteValue("TrimAVI", m_Options.bTrimAVI)
        writer.WriteValue("TrimHTR", m_Options.bTrimHTR)
        writer.WriteValue("TrimGTR", m_Options.bTrimGTR)
        writer.WriteValue("TrimTRB", m_Options.bTrimTRB)
        writer.WriteValue("TrimTRC", m_Options.bTrimTRC)
        writer.WriteValue("TrimVCX", m_Options.bTrimVCX)
        writer.WriteValue("TrimWAV", m_Options.bTrimWAV)
        writer.WriteValue("TrimADD", m_Options.bTrimADD)
        writer.WriteValue("TrimCGV", m_Options.bTrimCGV)
        writer.WriteValue("UseExportDir", m_Options.bUseExportDir)
    End Sub

    Private Sub ExportOptionsForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RefreshMe()
        End If
    End Sub

    Private Sub ExportOptionsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Set on Load as well as in ApplyButton_Click, because no control on the form edits these
        ' two flags.
        m_Options.bSaveNamedMarkers = True
        m_Options.bTrimEMR = True
    End Sub
End Class
