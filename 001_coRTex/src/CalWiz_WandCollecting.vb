''' <summary>
''' Runs the wand-capture step of the calibration wizard. On open it sizes a seconds progress bar
''' from the capture duration; when moving forward it also shows Stop and blocks Next. While Stop is
''' visible, each RefreshMe shows the extra-centroid analysis text and the capture progress. A
''' refresh with Reason 1 ends the capture: it hides the controls, checks for sufficient data and
''' then camera coverage, and enables Next only when enough data was gathered. Going back calls
''' CalWand_Cleanup.
''' </summary>
Friend Class CalWiz_WandCollecting
    Inherits WizardPage_Base
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    Public Overrides Function Title() As String
        Return My.Resources.strWandCalibrationCollectingWandData
    End Function

    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        Dim iCaptureDuration As Integer = 0

        Call SetFinish(False)

        iCaptureDuration = CalWand_GetCaptureDuration()
        Label_Seconds.Text = CStr(iCaptureDuration)
        Label_Seconds.Visible = True
        ' A later progress value above this maximum makes setting Value throw, and RefreshMe's
        ' Catch then shows the exception.
        ProgressBar_Seconds.Maximum = iCaptureDuration
        ProgressBar_Seconds.Value = 0
        ProgressBar_Seconds.Visible = True

        ' Coming back from a later page skips recapture: Next is enabled at once and Stop stays
        ' hidden, so RefreshMe only hides the progress controls.
        If iDirection = 1 Then
            ' Moving Forward
            StopButton.Visible = True
            CommentLabel.Text = ""
            Call SetNext(False)
        Else
            ' Moving Backward
            Call SetNext(True)
            StopButton.Visible = False
            CommentLabel.Text = My.Resources.strPressNextToBeginProcessingWand
        End If
    End Sub

    Public Overrides Sub DoPrev()
        CalWand_Cleanup()
    End Sub

    Public Overrides Sub RefreshMe(Optional ByVal Reason As Integer = 0)
        ' Capture Wand
        Dim strReply As System.Text.StringBuilder, iReply As Integer
        Dim iCaptureProgress As Integer

        Try
            ' One buffer is reused for every analysis call, with its capacity passed as the size
            ' limit.
            strReply = New System.Text.StringBuilder(40960)

            If StopButton.Visible Then
                ' Capture the wand
                CalWand_DataAnalysis_ExtraCentroids(strReply, strReply.Capacity)
                RichTextBox1.Text = strReply.ToString
                iCaptureProgress = CalWand_GetCaptureProgress()
                ' A negative progress value is skipped, which leaves the last count shown.
                If iCaptureProgress >= 0 Then
                    ProgressBar_Seconds.Value = iCaptureProgress
                    Label_Seconds.Text = CStr(iCaptureProgress)
                End If
            Else
                ProgressBar_Seconds.Visible = False
                Label_Seconds.Visible = False
            End If

            If Reason = 1 Then

                ' No longer visible
                StopButton.Visible = False

                ProgressBar_Seconds.Visible = False
                Label_Seconds.Visible = False

                ' Check for sufficient data
                If CalWand_DataAnalysis_SufficientData(strReply, strReply.Capacity) > 0 Then
                    ' Insufficient data for calibration
                    CommentLabel.Text = My.Resources.strInsufficientData
                    MessageBox.Show(Me, strReply.ToString)
                Else
                    ' Check the camera coverage
                    iReply = CalWand_DataAnalysis_CameraCoverage(strReply, strReply.Capacity)
                    ' Permit moving forward
                    Call SetNext(True)
                    ' Next stays enabled even when coverage is above 1; the user is only warned. A
                    ' reply of 0 or 1 shows the prompt to continue.
                    If iReply > 1 Then
                        ' Insufficient coverage for calibration
                        CommentLabel.Text = My.Resources.strInsufficientCoverage
                        MessageBox.Show(Me, strReply.ToString, My.Resources.strWandCoverageFeedBack)
                    Else
                        CommentLabel.Text = My.Resources.strPressNextToBeginProcessingWand
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub StopButton_Click(sender As Object, e As EventArgs) Handles StopButton.Click
        MainForm.ctlLiveModeDashBoard.Play_Stop()
    End Sub
End Class
