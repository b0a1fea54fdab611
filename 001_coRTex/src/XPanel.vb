''' <summary>
''' Gives the user controls for adjusting, cleaning and re-tracking the loaded marker data, and
''' implements the host's panel interface. The constructor puts default values in the seven
''' adjustment boxes and fills captions from localized resources. Each button handler reads its
''' controls and passes the values to module-level routines (LoadedTracks_*, Post_*, Action_*) that
''' do the work. Long-running calls are wrapped in a wait cursor. The interface members return the
''' fixed name "X", show the unit string beside the translation boxes, and tell the host whether the
''' focused control looks like a text box.
''' </summary>
Friend Class XPanel
    Inherits MyUserControl
    Implements MACTypes.IPanel

    ''' <summary>
    ''' Eleven slots (indexes 0 to 10), each filled by Threads_GetUsageInfo; the thread-info handler
    ''' reads only indexes 0 to 7.
    ''' </summary>
    Private Info(10) As ThreadInfo
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Zero for the three translations and three rotations and 1.0 for scale, so pressing apply
        ' with untouched boxes sends those values.
        _Delta_Text_0.SetText("0.0")
        _Delta_Text_1.SetText("0.0")
        _Delta_Text_2.SetText("0.0")
        _Delta_Text_3.SetText("0.0")
        _Delta_Text_4.SetText("0.0")
        _Delta_Text_5.SetText("0.0")
        _Delta_Text_6.SetText("1.0")

        DeleteOutsideVolume.Text = My.Resources.strDeleteOutsideVolume
        Frame1.Text = My.Resources.strSnippets
        Label1.Text = My.Resources.strSnippetLength
        DeleteShortSnippets.Text = My.Resources.strDeleteShortSnippets
        StabilizeMarkersButton.Text = My.Resources.strStabilizeMarkers
        RefineTracksButton.Text = My.Resources.strRefinetracks
        Frame2.Text = My.Resources.strGlobalMarkerDataAdjust
        ' Each caption joins two resource words with a space, for example the translate word and
        ' the X word.
        _Label2_0.Text = My.Resources.strTranslate & " " & My.Resources.strX
        _Label2_1.Text = My.Resources.strTranslate & " " & My.Resources.strY
        _Label2_2.Text = My.Resources.strTranslate & " " & My.Resources.strZ
        _Label2_3.Text = My.Resources.strRotate & " " & My.Resources.strX
        _Label2_4.Text = My.Resources.strRotate & " " & My.Resources.strY
        _Label2_5.Text = My.Resources.strRotate & " " & My.Resources.strZ
        _Label2_6.Text = My.Resources.strScale
        AdjustData_Button.Text = My.Resources.strApplyToTracks
        UpdateModel_Button.Text = My.Resources.strNewSubject
        DeleteArtificial.Text = My.Resources.strDeleteArtificialData
    End Sub
    Public Function MyName() As String Implements MACTypes.IPanel.MyName
        Return "X"
    End Function
    ''' <summary>
    ''' Only the three translation labels get the unit string; the rotation and scale rows show no
    ''' unit.
    ''' </summary>
    Public Sub RefreshUnits(ByVal units As String) Implements MACTypes.IPanel.RefreshUnits
        lblTransX.Text = units
        lblTransY.Text = units
        lblTransZ.Text = units
    End Sub
    ''' <summary>
    ''' The body is empty and does not call MyBase.Refresh, so calling Refresh on this panel does
    ''' nothing.
    ''' </summary>
    Public Overrides Sub Refresh()
    End Sub
    Private Sub Command1_Click()
        MsgBox("nMarkers = " & Model_GetNumberOfMarkers)
    End Sub
    Private Sub Command2_Click()

        Cursor.Current = Cursors.WaitCursor
        Post_RefineSolverModel()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub Command3_Click()
        Solver_WriteModFile("Test.mod")
    End Sub

    Private Sub AdjustData_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AdjustData_Button.Click

        Try
            ' CDbl parses with the current culture. Text that is not a number throws before
            ' LoadedTracks_AdjustData runs, so a bad box means nothing is applied and the Catch
            ' shows the error.
            Dim xt, yt, zt, xr, yr, zr, s As Double
            xt = CDbl(_Delta_Text_0.Text)
            yt = CDbl(_Delta_Text_1.Text)
            zt = CDbl(_Delta_Text_2.Text)
            xr = CDbl(_Delta_Text_3.Text)
            yr = CDbl(_Delta_Text_4.Text)
            zr = CDbl(_Delta_Text_5.Text)
            s = CDbl(_Delta_Text_6.Text)
            LoadedTracks_AdjustData(xt, yt, zt, xr, yr, zr, s)
        Catch ex As Exception
            MessageBox.Show("X Plugin AdjustData_Button_Click exception = " & ex.ToString)
        End Try

    End Sub
    Private Sub DeleteArtificial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteArtificial.Click
        ' The range starts at frame 0 and uses the loaded frame count, so the whole capture is
        ' covered.
        Post_DeleteArtificialData(0, LoadedTracks_GetNumberOfFrames())
    End Sub

    Private Sub DeleteOutsideVolume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteOutsideVolume.Click
        Post_DeleteDataOutsideVolume(0, LoadedTracks_GetNumberOfFrames())
    End Sub

    Private Sub GetThreadInfo_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ID As Integer
        Dim Msg As String
        ' The bounds are fixed at 0 to 7 whatever the array holds.
        For ID = 0 To 7
            Threads_GetUsageInfo(ID, Info(ID))
            ' Name is a character buffer; only the first nCharsName characters are kept as the
            ' thread's label.
            Msg = Strings.Left(New String(Me.Info(ID).Name), Me.Info(ID).nCharsName)
            MsgBox(Msg & ": " & CStr(Me.Info(ID).dTime))
        Next
    End Sub

    Private Sub RefineTracksButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RefineTracksButton.Click
        Try
            Dim RetVal As Microsoft.VisualBasic.MsgBoxResult
            Dim OpenDialog As New OpenFileDialog
            ' With OK and Cancel offered, Cancel leaves before any retracking starts.
            RetVal = MsgBox("This will retrack the identified trb data using the capture's raw data files", MsgBoxStyle.OkCancel, Nothing)
            ' Only Cancel exits; OK, or closing the box, goes on to retrack.
            If RetVal = Microsoft.VisualBasic.MsgBoxResult.Cancel Then Exit Sub
            Me.Cursor = Cursors.Default
            Cursor.Current = Cursors.WaitCursor
            ' Post_RetrackAll blocks the UI thread, so the wait cursor shows until it returns.
            Post_RetrackAll(15)
            Cursor.Current = Cursors.Default
            SetStatusBarText("Refine Tracks complete", True)
        Catch ex As Exception
            MessageBox.Show("RefineTracksButton_Click exception thrown = " & ex.ToString)
        End Try

    End Sub

    Private Sub DeleteShortSnippets_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteShortSnippets.Click
        ' Any error in this block, from the conversion or from Post_DeleteShortSnippets, jumps to
        ' the label below.
        On Error GoTo Err_DeleteShortSnippets

        Cursor.Current = Cursors.WaitCursor
        ' CInt rounds the Decimal to the nearest even integer, so 2.5 becomes 2 and 3.5 becomes 4.
        Post_DeleteShortSnippets(CInt(SnippetLengthUpDown.Value))
        Cursor.Current = Cursors.Default

        ' Stops the success path from falling into the error message.
        Exit Sub
Err_DeleteShortSnippets:
        MsgBox("unable to decode length text")
        Exit Sub
    End Sub


    Private Sub UpdateModel_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateModel_Button.Click
        Call Action_PopupNewSubject()

    End Sub
    Function HasKeyboard() As Boolean Implements MACTypes.IBase.HasKeyboard
        Try
            ' With no active control, GetType throws; the Catch turns that into False.
            Dim t As Type = ActiveControl.GetType
            If t IsNot Nothing Then
                ' True when TextBox can be assigned to t, that is, when t is TextBox or one of its
                ' base types. For a Button, t is not such a type and the result is False.
                If t.IsAssignableFrom(GetType(System.Windows.Forms.TextBox)) Then Return True
                Return False
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub ReceiveMessageFromHost(ByVal objSender As Object, ByVal e As MACTypes.PluginMessageEventArgs) Implements MACTypes.IPanel.ReceiveMessageFromHost
        Try
            ' Get the data sent from the host application.
            Dim strMessage As String
            strMessage = String.Format("Message from: {0}\r\n Message:  {1}\r\n Param1:  {2}\r\n Param2:  {3}\r\n", _
            objSender.ToString, e.strMessage, e.strParam1, e.strParam2)
        Catch ex As Exception
            'What Went Wrong
            Dim strBuffer As String
            strBuffer = String.Format("SimpleSample encoutered an error during ReceiveMessage: {0}", ex.Message)
            MessageBox.Show(strBuffer, "SimplePanel")
        End Try
    End Sub
    Public Event SendMessageToHost(ByVal objSender As Object, ByVal e As MACTypes.PluginMessageEventArgs) Implements MACTypes.IBase.SendMessageToHost

    Private Sub Panel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub StabilizeMarkersButton_Click(sender As Object, e As EventArgs) Handles StabilizeMarkersButton.Click
        ' Opens the popup without blocking, with MainForm as its owner.
        StabilizeMarkersPopup.Show(MainForm)
    End Sub
End Class
