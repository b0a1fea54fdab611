' Runs wand calibration processing as a wizard page and shows per-camera residuals while it
' iterates. Entering the page forward starts processing, and RefreshMe then handles reason codes:
' 0 lays out the residual grid, 1 fills it from the current iteration, 2 reports divergence, and 3
' handles convergence by enabling Next or Finish according to the wizard's main option. The Stop
' button interrupts processing. Going back reloads a starting calibration file and resets the wand
' state. A shared width keeps the page size between openings.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class CalWiz_WandProcessing
    Inherits WizardPage_Base

    Dim m_bDiverging As Boolean = False
    ''' <summary>
    ''' Shared, so the width outlives each page instance; 0 means nothing stored yet, and DoOpen
    ''' then keeps the designer width.
    ''' </summary>
    Public Shared m_Width As Integer = 0
    Public Overrides Function Title() As String
        Title = My.Resources.strCalWandProcessing
    End Function
    Public Overrides Sub DoClose()
        m_Width = Me.Width
    End Sub
    Public Overrides Sub DoOpen(Optional ByVal iDirection As Integer = 1)
        If m_Width <> 0 Then
            Me.Width = m_Width
        End If
        RefreshMe()
        ' Direction 1, the default, is forward entry: processing starts with Next disabled until
        ' convergence. Any other direction only re-enables Next without running processing again.
        If (iDirection = 1) Then
            StopButton.Enabled = True
            SetNext(False)
            ' With main option 3, lens correction is protected by the negated result of whether
            ' the wand update also updates it; every other option passes 0. The protection is set
            ' before processing starts, so that run uses it.
            If (CalWiz.m_MainOption = 3) Then
                Call Calibration_ProtectLensCorrection(Not CalWand_GetUpdateUpdatesLensCorrection())
            Else
                Call Calibration_ProtectLensCorrection(0)
            End If
            Call CalWand_StartProcessing()
        Else
            StopButton.Enabled = False
            SetNext(True)
        End If
    End Sub
    ''' <summary>
    ''' Reloads WandStart.cal from the user System folder and resets the wand state, so leaving
    ''' backward discards the processed result.
    ''' </summary>
    Public Overrides Sub DoPrev()
        Dim szName As String
        szName = g_UserFilesDir & "\System\WandStart.cal"
        CameraCalibration_Load(szName, 1)
        Call CalWand_Reset()
    End Sub

    Public Overrides Function DoNext() As Boolean
        ' The width is stored here too because leaving forward does not pass through DoClose.
        m_Width = Me.Width
        CalWand_Completed()
        DoNext = True
    End Function
    ''' <summary>
    ''' Reasons outside 0 to 3 do nothing.
    ''' </summary>
    Public Overrides Sub RefreshMe(Optional ByVal Reason As Integer = 0)
        If (Reason = 0) Then RefreshMe_Layout()
        If (Reason = 1) Then Iteration()
        If (Reason = 2) Then Diverging()
        If (Reason = 3) Then Converged()
    End Sub

    Private Sub Diverging()
        MsgBox(My.Resources.strStoppingTheCalibration & vbCrLf &
        My.Resources.strBecauseTheCalculationIsDiverging, MsgBoxStyle.Critical)
        StopButton.Enabled = False
    End Sub
    Private Sub Converged()
        StopButton.Enabled = False
        ' Next is enabled only for main option 3; Finish is enabled only for option 2 and disabled
        ' for all others.
        If (CalWiz.MainOption = 3) Then SetNext(True)
        If (CalWiz.m_MainOption = 2) Then
            SetFinish(True)
        Else
            SetFinish(False)
        End If
    End Sub
    Sub RefreshMe_Layout()
        Try


            Dim NumberOfCameras As Integer
            Dim NumberOfColumns As Integer
            With DataGridView_UV_ResidualTable
                ' Row 0 holds U residuals, row 1 V residuals and row 2 the camera constant,
                ' matching what Iteration writes and the labels drawn in RowPostPaint. Columns are
                ' headed 1, 2, 3 and so on, one per camera.
                .RowCount = 3
                NumberOfCameras = Project_GetNumberOfCameras()
                NumberOfColumns = NumberOfCameras
                .ColumnCount = NumberOfColumns
                DataGridView_UV_ResidualTable.TopLeftHeaderCell.Value = My.Resources.strCamera
                DataGridView_UV_ResidualTable.RowHeadersWidth = 60
                Dim i As Integer
                For i = 0 To NumberOfColumns - 1
                    .Columns(i).Width = 60
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    If (i < NumberOfCameras) Then
                        .Columns(i).HeaderText = (i + 1)
                    Else
                        .Columns(i).HeaderText = ""
                    End If
                Next
                .ClearSelection()
                .Rows(0).Selected = False
                .Rows(1).Selected = False
                .Rows(2).Selected = False


                ' Total grid width is the row headers plus every column plus a 2-pixel border,
                ' e.g. 4 cameras give 60 + 4 × 60 + 2 = 302.
                With DataGridView_UV_ResidualTable
                    Dim Width As Integer = .RowHeadersWidth
                    For i = 0 To .ColumnCount - 1
                        Width = Width + .Columns(i).Width
                    Next
                    Dim BorderWidth As Integer = 2
                    Width = Width + BorderWidth
                    Dim FormExtraWidth As Integer = Me.Width - .Width


                End With
            End With
        Catch ex As Exception
            MessageBox.Show(My.Resources.strWandProcessPopupExceptionRefreshMe & " " & ex.ToString)
        End Try
    End Sub
    Sub Iteration()
        Try


            Dim NumberOfCameras As Integer
            NumberOfCameras = Project_GetNumberOfCameras()
            Dim c As Integer
            Dim Value As Single
            Dim ValueText As String
            ' A zero U or V average is shown as "-" rather than 0.000, while the camera constant
            ' is always formatted to three decimals.
            For c = 0 To NumberOfCameras - 1
                Value = CalWand_GetUResidualAvg(c)
                If (Value = 0) Then
                    ValueText = "-"
                Else
                    ValueText = Format(Value, "#0.000")
                End If
                DataGridView_UV_ResidualTable.Rows(0).Cells(c).Value = ValueText
                Value = CalWand_GetVResidualAvg(c)
                If (Value = 0) Then
                    ValueText = "-"
                Else
                    ValueText = Format(Value, "#0.000")
                End If
                DataGridView_UV_ResidualTable.Rows(1).Cells(c).Value = ValueText
                ValueText = Format(Camera_GetCameraConstant(c), "#0.000")
                DataGridView_UV_ResidualTable.Rows(2).Cells(c).Value = ValueText
            Next
            ' Overall residual statistics use four decimals and wand length statistics use two.
            ValueText = Format(CalWand_GetResidualAvg(), "#0.0000")
            AvgResidualText.Text = ValueText

            ValueText = Format(CalWand_GetResidualDev(), "#0.0000")
            DevResidualText.Text = ValueText

            ValueText = Format(CalWand_GetWandLengthAvg(), "#0.00")
            AvgLengthText.Text = ValueText

            ValueText = Format(CalWand_GetWandLengthDev(), "#0.00")
            DevLengthText.Text = ValueText
        Catch ex As Exception
            MessageBox.Show(My.Resources.strWandProcessPopupExceptionIterationEvent & " " & ex.ToString)
        End Try

    End Sub
    Sub MyMessageHandler(ByRef iMessage As Integer, Optional ByRef iParam As Integer = 0)
        Try


            ' Only message 1040 is handled. A parameter of -1 sets the diverging flag, shows the
            ' message and hides the page; any other value just disables Stop.
            Select Case iMessage
                Case 1040
                    If (iParam = -1) Then
                        m_bDiverging = True
                        MsgBox(My.Resources.strStoppingTheCalibration & vbCrLf &
                        My.Resources.strBecauseTheCalculationIsDiverging)
                        Me.Visible = False
                    Else
                        StopButton.Enabled = False
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(My.Resources.strWandProcessPopupExceptionMyMessageHandler & " " & ex.ToString)
        End Try
    End Sub

    Private Sub StopButton_Click(eventSender As Object, eventArgs As EventArgs) Handles StopButton.Click
        ' Only requests an interrupt. The button is disabled by the divergence, convergence or
        ' message handlers, not here.
        Call CalWand_Interrupt()
    End Sub

    Private Sub UV_ResidualTable_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView_UV_ResidualTable.RowPostPaint
        ' Labels are painted over each row after it is drawn because the grid's row headers carry
        ' no text. Rows beyond index 2 get no label.
        Select Case e.RowIndex
            Case 0
                e.Graphics.DrawString(My.Resources.strURes, Font, Brushes.Black, e.RowBounds)
            Case 1
                e.Graphics.DrawString(My.Resources.strVRes, Font, Brushes.Black, e.RowBounds)
            Case 2
                e.Graphics.DrawString(My.Resources.strFLength, Font, Brushes.Black, e.RowBounds)
        End Select
    End Sub
End Class
