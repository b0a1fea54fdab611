''' <summary>
''' Runs the refinement collection page. Opening it disables Finish and enables Stop. Stop halts
''' live mode through the main form's dashboard. When the live-stopped event fires, ProcessIt
''' reports the refinement as applied and enables Finish.
''' </summary>
Friend Class CalWiz_RefineCollecting
    Inherits WizardPage_Base

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The handler is attached in the constructor, so ProcessIt runs on every live-mode stop
        ' while this page exists, not only after its own Stop button.
        AddHandler coRTex.Events.OnStoppedLive, AddressOf ProcessIt

    End Sub

    Public Overrides Function Title() As String
        Return My.Resources.strRefineCalibrationCollectingProcessing
    End Function

    Private Sub ProcessIt()
        RichTextBox1.Text = My.Resources.strRefineCalibrationHasBeenApplied
        Call SetFinish(True)
    End Sub

    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        RichTextBox1.Text = "Collecting data..."
        CommentLabel.Text = ""
        StopButton.Enabled = True
        Call SetFinish(False)
    End Sub

    Private Sub StopButton_Click(sender As Object, e As EventArgs) Handles StopButton.Click
        MainForm.ctlLiveModeDashBoard.Play_Stop()
        StopButton.Enabled = False
    End Sub
End Class
