''' <summary>
''' Wizard page that sets up and starts wand calibration capture. DoOpen fills the units label, wand
''' length and duration boxes from the calibration module, reloads the saved filename unless the
''' source is E1, and runs Filename_Change so Next and the comment label match the filename's
''' readiness. Edits in the boxes and checkbox write straight back to the calibration module. DoNext
''' remembers the filename for later runs, saves the calibration to WandStart.cal under the user
''' System folder, then starts collecting and updates the live dashboard based on the start result.
''' </summary>
Friend Class CalWiz_WandStart
    Inherits WizardPage_Base
    Private m_bActivated As Boolean
    Private Shared m_Filename As String = "CalWand"

    Public Overrides Function Title() As String
        Return My.Resources.strWandCalibrationCaptureData
    End Function

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Filename.SetDefaultFilename("CalWand")
    End Sub

    Public Overrides Sub DoOpen(Optional iDirection As Integer = 1)
        Dim sb As New System.Text.StringBuilder(64)
        Calibration_GetUnits(sb)
        UnitsLabel.Text = sb.ToString

        TB_WandLength.SetText(CStr(CalWand_GetWandLength()))
        TB_Duration.SetText(CStr(CalWand_GetCaptureDuration()))

        ' Only non-E1 sources restore the filename remembered from the previous wizard run.
        If g_iCollectionSource <> SOURCE_E1 Then
            Filename.Reload(CalWiz.m_Filename_CalWand)
        End If

        Filename.RefreshMe()
        ' Called directly with Nothing arguments so Next and the comment reflect the freshly
        ' loaded filename without waiting for a user change.
        Filename_Change(Nothing, Nothing)

        If CalWiz.m_MainOption = CalWiz.eMainOption.UPDATE Then
            ' The checkbox is the inverse of the stored flag, so a nonzero flag gives CBool True
            ' and leaves the box unchecked.
            ProtectCurrentLensCorrection_CheckBox.Checked = Not CBool(CalWand_GetUpdateUpdatesLensCorrection())
            ProtectCurrentLensCorrection_CheckBox.Visible = True
        Else
            ProtectCurrentLensCorrection_CheckBox.Visible = False
        End If
    End Sub

    Public Overrides Function DoNext() As Boolean
        ' Save them for the wizard next time invoked
        CalWiz.m_Filename_CalWand = Filename.Filename

        Dim sPath As String = g_UserFilesDir & "\System\WandStart.cal"
        Calibration_Save(sPath)

        CalWand_SetActivation(-1)

        Dim iResult As Integer = CalWand_StartCollecting(Filename.Filename)
        ' A nonzero start result hides the recording labels and shows the FIFO slider, while zero
        ' starts playback; the page returns True either way.
        If (iResult <> 0) Then
            MainForm.ctlLiveModeDashBoard.Label_Recording.Visible = False
            MainForm.ctlLiveModeDashBoard.Label_RecordingNumber.Visible = False
            MainForm.ctlLiveModeDashBoard.FifoSlider.Visible = True
        Else
            MainForm.ctlLiveModeDashBoard.Play_Start()
        End If

        Return True
    End Function

    Private Sub WandCollected()
        CalWand_StopCollecting()
        Filename.SetNotReady()
    End Sub

    Private Sub TB_Duration_Change(Sender As Object, e As EventArgs) Handles TB_Duration.Change
        ' A non-numeric entry makes CInt throw and jump to L0, which skips the setter, so the box
        ' falls back to the value already stored; the read-back also runs after a successful set.
        On Error GoTo L0
        CalWand_SetCaptureDuration(CInt(TB_Duration.Text))
L0:
        TB_Duration.SetText(CStr(CalWand_GetCaptureDuration()))
    End Sub

    Private Sub TB_WandLength_Change(Sender As Object, e As EventArgs) Handles TB_WandLength.Change
        On Error GoTo L0
        CalWand_SetWandLength(CSng(TB_WandLength.Text))
L0:
        TB_WandLength.SetText(CStr(CalWand_GetWandLength()))
    End Sub

    Private Sub Filename_Change(sender As Object, e As EventArgs) Handles Filename.Change
        If Not Filename.m_bReady Then
            CommentLabel.Text = Filename.m_Comment
            SetNext(False)
        Else
            ' With no source the comment keeps its previous text. Sources not listed leave Next and
            ' the comment as they were.
            Select Case RawData_GetSource()
                Case SOURCE_NONE
                    SetNext(False)
                Case SOURCE_RAWFILES
                    SetNext(True)
                    CommentLabel.Text = My.Resources.strPressNextToCalculateTheWandCalibration
                Case SOURCE_E1
                    SetNext(True)
                    CommentLabel.Text = My.Resources.strPressNextToCollectAndCalculateTheWandCalibration
            End Select
        End If
    End Sub

    Private Sub CheckClean_Button_Click(sender As Object, e As EventArgs) Handles CheckClean_Button.Click
        CleanVolumeForm.LoadOrPop(Nothing)
    End Sub

    Private Sub Button_Settings_Click(sender As Object, e As EventArgs) Handles Btn_Settings.Click
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.CALIBRATION, SettingsPopup.TabID.LAST_SHOWN)
    End Sub

    Private Sub ProtectCurrentLensCorrection_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ProtectCurrentLensCorrection_CheckBox.CheckedChanged
        ' CInt of a Boolean gives 0 for False and -1 for True, so checking the box stores 0 and
        ' unchecking stores -1; the settings view is then refreshed.
        CalWand_SetUpdateUpdatesLensCorrection(CInt(Not ProtectCurrentLensCorrection_CheckBox.Checked))
        CalibSettings.RefreshMe()
    End Sub
End Class
