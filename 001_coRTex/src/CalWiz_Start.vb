''' <summary>
''' The first calibration wizard page, where the user picks a calibration variation (main options 2
''' to 5), whether to use custom settings, and whether help shows automatically. Opening the page
''' forward saves the current calibration to CancelCal.cal. Pressing Next with custom settings on,
''' for options 2 or 3, loads CustomCalSettings.cal. If live mode is running, that load is split
''' across two calls: LoadCustomSettings stops playback and sets m_bCustomLiveMode, then the
''' run-state handler subscribed in the constructor sees the stop, loads the file and restarts
''' playback.
''' </summary>
Friend Class CalWiz_Start
    Inherits WizardPage_Base

    ''' <summary>
    ''' Subscribing here means run-state changes reach PossiblyLoadCustomAndRestoreLiveMode for the
    ''' whole life of this page, not just while it is shown.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.RunStateChangedSubscribe(AddressOf PossiblyLoadCustomAndRestoreLiveMode)
    End Sub

    ''' <summary>
    ''' Refreshes each time the page becomes visible, so the selection matches MainOption even if it
    ''' was changed elsewhere.
    ''' </summary>
    Private Sub CalWiz_Start_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then RefreshMe()
    End Sub



    Public Overrides Function Title() As String
        Title = My.Resources.strSelectCalibrationVariation
    End Function

    ''' <summary>
    ''' Set only by LoadCustomSettings when it stops live mode; it tells the run-state handler that
    ''' the next stop should load custom settings and restart playback.
    ''' </summary>
    Private m_bCustomLiveMode As Boolean = False
    ''' <summary>
    ''' Only when iDirection is 1, the default, is the calibration snapshot written, so reopening
    ''' from any other direction keeps the earlier CancelCal.cal.
    ''' </summary>
    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        m_bCustomLiveMode = False       ' reset
        If (iDirection = 1) Then
            Dim szCancelCalFileName As String = g_UserFilesDir + "\System\CancelCal.cal"
            Calibration_Save(szCancelCalFileName) ' got to do this here
        End If
        RefreshMe()
        ShowHelp_CheckBox.Checked = CalWiz.AutoShowHelp
        Call Calibration_ProtectLensCorrection(0)
        If (CalWiz.AutoShowHelp) Then
            coRTex.CalWiz.MyShowHelp()
        End If
    End Sub

    ''' <summary>
    ''' A nonzero return from the loader only shows a message; the camera panel, dashboard and
    ''' status bar are refreshed either way.
    ''' </summary>
    Private Sub LoadCustomCal()
        Dim szCancelCalFileName As String = g_UserFilesDir + "\System\CancelCal.cal"
        Dim szCustomCalFileName As String = g_UserFilesDir + "\System\CustomCalSettings.cal"
        Dim iRet As Integer
        iRet = Calibration_LoadCustomSettings(szCustomCalFileName) '  Custom settings file name only
        If (iRet <> 0) Then
            MsgBox(My.Resources.strUnableToLoadCustomCalSettingsFile, , Nothing)
        End If
        MainForm.ctlCamerasPanel.RefreshMe()
        MainForm.ctlLiveModeDashBoard.RefreshMe()
        MainForm.RefreshStatusBar()
    End Sub

    Private Sub PossiblyLoadCustomAndRestoreLiveMode(ByVal iState As Integer)
        ' The flag is cleared after restarting, so later stops, including ones the user starts, do
        ' not reload the file or restart playback.
        If (m_bCustomLiveMode And iState = STATE_STOPPED) Then
            LoadCustomCal()
            coRTex.CalWiz.RefreshInterface(False)    ' show new custom settings, if any
            MainForm.ctlLiveModeDashBoard.Play_Start()
            m_bCustomLiveMode = False
        End If

    End Sub

    Public Overrides Sub RefreshMe(Optional ByVal Reason As Integer = 0)
        ' Setting an RB_*.Checked below raises its CheckedChanged handler, which calls RefreshMe
        ' again; this guard makes that nested call return at once.
        Static bDoingIt As Boolean = False
        If bDoingIt Then Return
        bDoingIt = True

        Select Case coRTex.CalWiz.MainOption

        Case 2
            RB_Full.Checked = True
            ' The box sits 3 px above the picture and is 6 px taller, giving a 3 px margin: a
            ' picture at Top 100, Height 50 gives a box at Top 97, Height 56.
            HighlightBox.Top = Initial_PictureBox1.Top - 3
            HighlightBox.Height = Initial_PictureBox1.Height + 6
            HighlightBox.Visible = True
            CommentLabel.Text = My.Resources.strPressNextToProceedTo & " " & My.Resources.strInitial & _
                " " & My.Resources.strcalibration
            SetNext(True)

        Case 3
            RB_Update.Checked = True
            HighlightBox.Top = Update_PictureBox1.Top - 3
            HighlightBox.Height = Update_PictureBox1.Height + 6
            HighlightBox.Visible = True
            CommentLabel.Text = My.Resources.strPressNextToProceedTo & " " & My.Resources.strUpdate & _
                " " & My.Resources.strcalibration
            SetNext(True)

        Case 4
            RB_Refine.Checked = True
            HighlightBox.Top = Refine_PictureBox1.Top - 3
            HighlightBox.Height = Refine_PictureBox1.Height + 6
            HighlightBox.Visible = True
            CommentLabel.Text = My.Resources.strPressNextToProceedTo & " " & My.Resources.strRefine & _
                " " & My.Resources.strcalibration
            SetNext(True)

        Case 5
            RB_Floor.Checked = True
            HighlightBox.Top = Floor_PictureBox1.Top - 3
            HighlightBox.Height = Floor_PictureBox1.Height + 6
            HighlightBox.Visible = True
            CommentLabel.Text = My.Resources.strPressNextToProceedTo & " " & My.Resources.strFloor & _
                " " & My.Resources.strcalibration
            SetNext(True)

        ' Any other value, such as 1, only changes the label text; the highlight and the Next
        ' button keep their previous state.
        Case Else
            CommentLabel.Text = My.Resources.strPleaseSelectACalibrationMode

        End Select

        CB_UsingCustomSettings.Checked = CalWiz.UsingCustomSettings

        bDoingIt = False
    End Sub
    Private Sub LoadCustomSettings()
        Dim szCustomCalFileName As String = g_UserFilesDir + "\System\CustomCalSettings.cal"
        Dim iCams As Integer = ProjectFile_GetNumberOfCameras(szCustomCalFileName)
        ' A camera count that differs from the project skips loading; the status message appears
        ' only when the file reports more than zero cameras.
        If (iCams <> Project_GetNumberOfCameras) Then
            If (iCams > 0) Then
                SetStatusBarText(My.Resources.strTheCustomSettingsWereNotLoaded, True)
            End If
            Return
        End If

        If (g_iRunningState = STATE_RUNNING) Then
            m_bCustomLiveMode = True
        Else
            m_bCustomLiveMode = False
        End If

        ' While running, only playback is stopped here; loading waits until STATE_STOPPED reaches
        ' PossiblyLoadCustomAndRestoreLiveMode.
        If (m_bCustomLiveMode) Then
            MainForm.ctlLiveModeDashBoard.Play_Stop()
        Else
            LoadCustomCal()
            coRTex.CalWiz.RefreshInterface(False)    ' show new custom settings, if any
        End If
    End Sub

    Public Overrides Function DoNext() As Boolean

        ' Custom settings apply only to options 2 and 3, and DoNext returns True in every case, so
        ' this page never blocks advancing.
        If (CalWiz.UsingCustomSettings) Then
            If (CalWiz.m_MainOption = 2 Or CalWiz.m_MainOption = 3) Then
                LoadCustomSettings()
            End If
        End If
        DoNext = True
    End Function

    Private Sub RB_Aiming_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        coRTex.CalWiz.MainOption = 1
        RefreshMe()
    End Sub

    Private Sub RB_Full_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_Full.CheckedChanged
        ' Unchecking a radio button also raises CheckedChanged; returning here lets only the newly
        ' checked button set MainOption.
        If Not RB_Full.Checked Then Return
        coRTex.CalWiz.MainOption = 2
        RefreshMe()
    End Sub

    Private Sub RB_Update_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Update.CheckedChanged
        If Not RB_Update.Checked Then Return
        coRTex.CalWiz.MainOption = 3
        RefreshMe()
    End Sub

    Private Sub RB_Refine_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Refine.CheckedChanged
        If Not RB_Refine.Checked Then Return
        coRTex.CalWiz.MainOption = 4
        RefreshMe()
    End Sub
    Private Sub RB_Floor_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Floor.CheckedChanged
        If Not RB_Floor.Checked Then Return
        coRTex.CalWiz.MainOption = 5
        RefreshMe()
    End Sub

    Private Sub CB_UsingCustomSettings_CheckedChanged(sender As Object, e As EventArgs) Handles CB_UsingCustomSettings.CheckedChanged
        ' No refresh is needed here; DoNext reads this flag when Next is pressed.
        coRTex.CalWiz.UsingCustomSettings = CB_UsingCustomSettings.Checked
    End Sub

    ''' <summary>
    ''' MouseClick is handled instead of CheckedChanged, so setting Checked in DoOpen does not show
    ''' or hide help a second time.
    ''' </summary>
    Private Sub ShowHelp_CheckBox_MouseClick(sender As Object, e As MouseEventArgs) Handles ShowHelp_CheckBox.MouseClick
        If (ShowHelp_CheckBox.Checked) Then
            coRTex.CalWiz.MyShowHelp()
        Else
            coRTex.CalWiz.MyHideHelp()
        End If
        coRTex.CalWiz.AutoShowHelp = ShowHelp_CheckBox.Checked
    End Sub

End Class
