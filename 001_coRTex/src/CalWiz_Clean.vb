''' <summary>
''' A wizard page where the user checks that the capture volume is clean. It shows a one-row grid
''' with each camera's centroid count, and has buttons that start automatic masking. The constructor
''' subscribes to redraw events, which refresh the counts while the page is visible, and to
''' run-state changes, which swap the prompt text. RefreshMe builds the grid's columns from the
''' camera count and has to run before RefreshData, which writes into those cells. Which page comes
''' next depends on the main option chosen earlier in the wizard.
''' </summary>
Class CalWiz_Clean

    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        coRTex.Events.DoRedrawGraphicsSubscribe(AddressOf RedrawGraphicsHandler)
        coRTex.Events.RunStateChangedSubscribe(AddressOf RefreshText)
    End Sub

    ''' <summary>
    ''' The running state clears the prompt, and the stopped state asks the user to press play to
    ''' apply the mask. Any other state leaves the text as it is.
    ''' </summary>
    Sub RefreshText(ByVal iState As Integer)
        If iState = STATE_RUNNING Then
            CommentLabel.Text = ""
        ElseIf iState = STATE_STOPPED Then
            CommentLabel.Text = My.Resources.strPressThePlayArrowToApplyMask
        End If
    End Sub

    Public Overrides Function Title() As String
        Return My.Resources.strCheckThatTheVolumeIsClean
    End Function

    ''' <summary>
    ''' Option 1 leads to the aiming page, options 2 and 3 both lead to the seed page, and any other
    ''' value returns Nothing.
    ''' </summary>
    Public Overrides Function NextPage() As WizardPage_Base
        If CalWiz.m_MainOption = 1 Then
            Return New CalWiz_Aiming
        ElseIf CalWiz.m_MainOption = 2 Then
            Return New CalWiz_Seed
        ElseIf CalWiz.m_MainOption = 3 Then
            Return New CalWiz_Seed
        Else
            Return Nothing
        End If
    End Function

    Public Overrides Function CanFinish() As Boolean 'ends at next
        Return False
    End Function

    ''' <summary>
    ''' The grid is laid out first so that later redraw events have cells to fill, and Next is
    ''' enabled straight away.
    ''' </summary>
    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        RefreshMe(0)
        CommentLabel.Text = My.Resources.strPressNextIfTheVolumeIsClean
        SetNext(True)
    End Sub

    ''' <summary>
    ''' Hidden pages skip this, so only the page on screen queries the per-camera counts.
    ''' </summary>
    Private Sub RedrawGraphicsHandler(ByVal iType As Integer, ByVal iReason As Integer)
        If Not Visible Then Exit Sub
        RefreshData()
    End Sub

    Public Overrides Sub RefreshMe(Optional ByVal Reason As Integer = 0)
        Try
            ' The column count follows the project's camera count, so the grid is rebuilt each
            ' time the page opens. With zero cameras the loop below does nothing.
            DataGridView_CentroidCount.RowCount = 1
            Dim iCams As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras
            DataGridView_CentroidCount.ColumnCount = iCams

            DataGridView_CentroidCount.TopLeftHeaderCell.Value = My.Resources.strCamera
            DataGridView_CentroidCount.Rows(0).HeaderCell.Value = My.Resources.strCount
            DataGridView_CentroidCount.RowHeadersWidth = 70

            Dim i As Integer
            Dim iWidth As Integer = 60
            For i = 0 To iCams - 1
                DataGridView_CentroidCount.Columns(i).Width = 60
                DataGridView_CentroidCount.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                If i < iCams Then
                    DataGridView_CentroidCount.Columns(i).HeaderText = i + 1
                Else
                    DataGridView_CentroidCount.Columns(i).HeaderText = ""
                End If
                iWidth += DataGridView_CentroidCount.Columns(i).Width
            Next
            ' The page can only shrink here, never widen. With 4 cameras, iWidth is 60 + 4 × 60 =
            ' 300, so the width is capped at 310.
            If Width > iWidth + 10 Then
                Width = iWidth + 10
            End If
            DataGridView_CentroidCount.ClearSelection()
            DataGridView_CentroidCount.Rows(0).Selected = False
        Catch ex As Exception
            MessageBox.Show(My.Resources.strCalWizCleanExceptionRefreshMe & " " & ex.ToString)
        End Try
    End Sub

    Public Sub RefreshData()
        Try
            Dim iCams As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras
            Dim i As Integer
            For i = 0 To iCams - 1
                ' Column i holds camera i, whose header shows i + 1.
                DataGridView_CentroidCount.Item(i, 0).Value = CStr(EVaRT_dll_Declarations.Camera_GetCentroidCount(i))
            Next
        Catch ex As Exception
            'some kind of error -- nothing to do.
        End Try
    End Sub

    Private Sub CreateMasks_Button_Click(sender As System.Object, e As System.EventArgs) Handles CreateMasks_Button.Click
        AutoMaskForm.StartMasking(1, 0)
    End Sub

    Private Sub ExendMasks_Button_Click(sender As System.Object, e As System.EventArgs) Handles ExendMasks_Button.Click
        AutoMaskForm.StartMasking(0, 0)
    End Sub
End Class
