' Wizard page for the seed calibration step. It runs the seed calculation on the chosen take and
' saves the result as SeedSetup.cal under the user System folder. DoOpen restores the name kept in
' CalWiz.m_Filename_CalFrame unless the source is E1, and Filename_Change sets Next and the prompt
' from the filename state and raw-data source. DoNext stores the name, then calls
' PerformSeedCalibration, and the wizard advances only if that succeeds. Coming back to this page
' reloads CancelCal.cal.
Imports EVaRTRawDataSource
Imports System.Runtime.InteropServices

Class CalWiz_Seed
    Inherits WizardPage_Base

#Region "Basics"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Filename.SetDefaultFilename("CalFrame")
    End Sub

    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        If (g_iCollectionSource <> SOURCE_E1) Then
            Filename.Reload(CalWiz.m_Filename_CalFrame)
        End If
        Filename.RefreshMe()
        Filename_Change(Nothing, Nothing)
    End Sub

    Public Overrides Sub DoCameBack()
        'back to wanding.... back to using the factory frames.
        Dim sCancelFile As String = g_UserFilesDir & "\System\" & _
        "CancelCal.cal"
        CameraCalibration_Load(sCancelFile, 1)
    End Sub

    Public Overrides Function DoNext() As Boolean
        CalWiz.m_Filename_CalFrame = Filename.Filename

        ' Returning False keeps the wizard on this page and skips the save, so SeedSetup.cal only
        ' ever holds a seed that passed the camera check.
        If (PerformSeedCalibration() = False) Then Return False
        ' auto save "SEED ONLY" calibration SO testing
        Dim tempsave As String = g_UserFilesDir & "\System\" & _
            "SeedSetup.cal"
        Calibration_Save(tempsave)
        Return True
    End Function

    Private Sub CollectionSourceChangedHandler(ByVal iSource As Integer)
        Filename.RefreshMe()
        If (Filename.m_bReady = False) Then
            CommentLabel.Text = "<hello??>"
        End If
    End Sub

    Public Overrides Function Title() As String
        Return My.Resources.strSeedCalibrationStep
    End Function
#End Region

    Public Function PerformSeedCalibration() As Boolean
        Dim i As Integer = CalSeed_DoCalibration(Filename.Filename)
        ' The result must be at least 2. For example, a result of 1 shows the two-camera message
        ' on the status bar and fails the step.
        If (i < 2) Then
            SetStatusBarText(My.Resources.strNeedToHaveAtLeastTwoCameras, True)
            Return False
        End If
        MainForm.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        Filename.SetNotReady()
        Return True
    End Function


    Private Sub Filename_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filename.Change
        If (Filename.m_bReady = False) Then
            CommentLabel.Text = Filename.m_Comment
            ' When the filename is not ready, the control's own comment is shown and Next is
            ' disabled.
            SetNext(0)
            Return
        End If

        Select Case RawData_GetSource()
            Case SOURCE_NONE
                SetNext(False)
            Case SOURCE_RAWFILES
                SetNext(True)
                CommentLabel.Text = My.Resources.strPressNextToCalculateTheSeedCalibration
            Case SOURCE_E1
                SetNext(True)
                CommentLabel.Text = My.Resources.strPressNextToCollectAndCalculateTheSeed
        End Select
    End Sub

    Private Sub Button_Settings_Click(sender As Object, e As EventArgs) Handles Btn_Settings.Click
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.CALIBRATION, SettingsPopup.TabID.LAST_SHOWN)
    End Sub

    Private Sub CheckClean_Button_Click(sender As Object, e As EventArgs) Handles CheckClean_Button.Click
        CleanVolumeForm.LoadOrPop(Nothing)
    End Sub

End Class
