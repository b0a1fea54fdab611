' Wizard page for the refine step of a calibration. It takes the take named in its filename
' control, saves the current calibration as a starting point, then starts collection or playback.
' DoOpen restores the name kept in CalWiz.m_Filename_CalRefine, except when the source is E1. It
' then reruns Filename_Change, which sets Next and the prompt from the raw-data source. DoNext
' writes the name back to that shared field, so reopening the page shows the last choice.
Imports EVaRTRawDataSource
Imports System.Runtime.InteropServices

Class CalWiz_Refine
    Inherits WizardPage_Base

#Region "Basics"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Filename.SetDefaultFilename("CalRefine")
    End Sub

    Public Overrides Function Title() As String
        Return My.Resources.strRefineCalibration
    End Function

    Public Overrides Function CanFinish() As Boolean
        Return True
    End Function

#End Region

    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        If (g_iCollectionSource <> SOURCE_E1) Then
            Filename.Reload(CalWiz.m_Filename_CalRefine)
        End If
        Filename.RefreshMe()
        ' Called directly with no sender, so Next and the prompt are set every time the page
        ' opens, not only when the name changes.
        Filename_Change(Nothing, Nothing)
    End Sub

    Public Overrides Function DoNext() As Boolean
        CalWiz.m_Filename_CalRefine = Filename.Filename

        ' auto save "STARTING POINT" calibration before refine... allows regression testing
        Dim tempsave As String = g_UserFilesDir & "\System\" & _
            "RefineStart.cal"
        Calibration_Save(tempsave)
        ' activate refinement params... just to be safe....
        Calibration_ActiveRefinement(-1)

        Dim iCamera As Integer = CalRefine_StartCollecting(Filename.Filename)
        ' The Integer is used as a condition. Any nonzero value hides the recording labels and
        ' shows the FIFO slider, and zero starts playback instead.
        If (iCamera) Then
            MainForm.ctlLiveModeDashBoard.Label_Recording.Visible = False
            MainForm.ctlLiveModeDashBoard.Label_RecordingNumber.Visible = False
            MainForm.ctlLiveModeDashBoard.FifoSlider.Visible = True
        Else
            MainForm.ctlLiveModeDashBoard.Play_Start()
        End If

        ' Always True, so the wizard moves on whichever branch ran.
        Return True
    End Function


    Private Sub Filename_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filename.Change
        If (Filename.m_bReady = False) Then
            CommentLabel.Text = Filename.m_Comment
            SetNext(0)
            Return
        End If

        Select Case RawData_GetSource()
            Case SOURCE_NONE
                SetNext(False)
            Case SOURCE_RAWFILES
                SetNext(True)
                CommentLabel.Text = My.Resources.strPressNextToCalculateTheRefineCalibration
            Case SOURCE_E1
                SetNext(True)
                CommentLabel.Text = My.Resources.strPressNextToCollectAndCalculateTheRefineCalibration
        End Select
    End Sub
End Class
