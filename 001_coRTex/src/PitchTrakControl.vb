' Runs the PitchTrak post-processing mode, which collects subject details and lets the user pick
' which capture files to process. PrepareUI sets up the main window, lists the capture files in
' the current folder and restores the subject details saved last time. The Process button
' validates and saves those details before it starts trial processing. GetTrialGroup then supplies
' the ticked captures as one group, and PreTrialExport names the export files for each trial.
' Cleanup saves the subject details again on exit. Option Compare Text makes the string
' comparisons below, including Select Case and the "Left" test, ignore case.
Option Compare Text

Imports System.IO

Class PitchTrakControl
    Inherits ApplicationControlVerifyEvents

    Protected Overrides Sub PreTrialExport(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        ' Output names come from the trial name without its extension: "throw1.cap" gives
        ' "throw1.xls" and "throw1_REPORT.xlsx".
        ExportScript = ApplicationControl.GetApplicationFolder() & "ExportBaseballPitching.sky"
        ExportMetaDataFile = Path.GetFileNameWithoutExtension(TrialName) & ".xls"
        ExportExcelFile = Path.GetFileNameWithoutExtension(TrialName) & "_REPORT.xlsx"

        Dim reportFile As String = GetApplicationFolder() & "PitchTrak_report.xlsx"
        ' The report template is copied, and whatever name CopyFileWithInputAndChecking returns
        ' replaces the name built above.
        ExportExcelFile = CopyFileWithInputAndChecking(reportFile, ExportExcelFile)
    End Sub

    ''' <summary>
    ''' Changes to the loaded capture trigger no action in this mode.
    ''' </summary>
    Public Overrides Sub LoadedCaptureChanged()
    End Sub

    ''' <summary>
    ''' Changes to the selected marker set trigger no action in this mode.
    ''' </summary>
    Public Overrides Sub SelectedMarkerSetChanged()
    End Sub

    Public Overrides Function GetApplicationProgramMode() As Integer
        Return POSTPROCESSMODE
    End Function

    Protected Overrides Function GetApplicationName() As String
        Return "PitchTrak"
    End Function

    Protected Function GetSubjectInfoFileName() As String
        Return GetApplicationName() & "_subject.dat"
    End Function

    ''' <summary>
    ''' Returns 0 with the control's text for a known name and -1 for any other name. Because of
    ''' Option Compare Text, "subjectname" also matches.
    ''' </summary>
    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        Select Case DataName
            Case "SubjectName"
                DataValue = Me.txtName.Text
                Return 0

            Case "StudyDate"
                DataValue = Me.txtDate.Text
                Return 0

            Case "SubjectID"
                DataValue = Me.txtID.Text
                Return 0

            Case "SubjectDOB"
                DataValue = Me.txtDOB.Text
                Return 0

            Case "SubjectHeight"
                DataValue = Me.txtHeight.Text
                Return 0

            Case "SubjectWeight"
                DataValue = Me.txtWeight.Text
                Return 0

            Case "Notes"
                DataValue = Me.txtNotes.Text
                Return 0

            Case "SubjectHand"
                ' Any state other than rbLeft checked reports "Right", including neither button
                ' selected after ClearStudyOverviewUI.
                If Me.rbLeft.Checked Then
                    DataValue = "Left"
                Else
                    DataValue = "Right"
                End If
                Return 0

            Case Else
                Return -1
        End Select
    End Function


    Protected Overrides Function PrepareUI() As Boolean
        ApplicationControl.HideSmartForms()
        My.Forms.MainForm.mnuCloseCapture_Action()
        Me.HideVerify()

        ApplicationControl.HideMenus()
        ApplicationControl.HideControl(My.Forms.MainForm.PPToolStrip)
        ApplicationControl.HideControl(My.Forms.MainForm.ctlMainMarkerSetSelector)
        g_HotKeysForm.SetActive(False)

        ApplicationControl.ShowControl(My.Forms.MainForm.btnReturnToCortex)

        ' The live dashboard is disconnected only when Eagle_HasLanded returns a nonzero value.
        If EVaRT_dll_Declarations.Eagle_HasLanded() <> 0 Then
            My.Forms.MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        ' After the top/bottom split, pane 1 shows the 3D view and pane 3 shows the presentation
        ' graphs.
        My.Forms.MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)

        My.Forms.MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        My.Forms.MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        EVaRT_dll_Declarations.UserGraphs_Load(ApplicationControl.GetApplicationFolder() & "pitching.graphs")
        ' The same graphs file is loaded into the DLL and stored on g_GraphProperties before
        ' RegisterScripts runs.
        g_GraphProperties.m_DescFilename = ApplicationControl.GetApplicationFolder() & "pitching.graphs"
        g_GraphProperties.RegisterScripts()

        EVaRT_dll_Declarations.DrawRuler_SetDrawEvents(1)
        EVaRT_dll_Declarations.DrawRuler_SetDrawCycles(1)

        ' The capture grid is rebuilt each time the mode is prepared, so all tick boxes start
        ' cleared.
        RefreshCaptureList()

        ' Try to read landing dialog from saved file; reset otherwise.
        If Not ReadStudyOverviewFromFileIntoUI(GetSubjectInfoFileName()) Then
            ' If the file is missing, unreadable or has fewer than 8 fields, every field is reset
            ' except the subject name.
            Me.ClearStudyOverviewUI(False)
        End If


        Return True
    End Function

    Protected Overrides Function Cleanup() As Boolean
        ' With popups off, validation does not stop the write, so invalid entries are saved as
        ' they stand.
        WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), False)
        Return True
    End Function

    Private Sub RefreshCaptureList()
        ' Column 0 holds the bare file name and column 1 the processing tick box. Only "*.cap"
        ' files directly in the current directory are listed.
        gridCaptures.Rows.Clear()

        Dim CaptureFileList() As String = Directory.GetFiles(CurDir(), "*.cap")
        For Each CaptureFileName As String In CaptureFileList
            Dim iRow As Integer = gridCaptures.Rows.Add(New Object() {Path.GetFileName(CaptureFileName)})
            gridCaptures.Rows(iRow).Cells(1).Value = False
        Next CaptureFileName
    End Sub

    Private Sub ClearStudyOverviewUI(ByVal bPatientNameToo As Boolean)
        If bPatientNameToo Then
            txtName.SetText("")
        End If
        txtDate.SetText("")
        txtID.SetText("")
        txtDOB.SetText("")
        txtNotes.SetText("")
        rbLeft.Checked = False
        txtHeight.SetText("")
        txtWeight.SetText("")
    End Sub

    Private Function WriteStudyOverviewFromUIToFile(ByVal FileName As String, ByVal bPopupErrors As Boolean) As Boolean
        Dim sErrors As String = ""

        ' Every failed check adds a line, so the user sees all the problems at once.
        If txtName.Text.Length = 0 Then
            sErrors &= "Enter a valid subject name" & vbCrLf
        End If

        Dim TmpDate As DateTime = DateTime.MinValue
        If (Not DateTime.TryParse(txtDate.Text, TmpDate)) Then
            sErrors &= "Invalid date entered" & vbCrLf
        End If

        If txtID.Text.Length = 0 Then
            sErrors &= "Enter valid subject ID" & vbCrLf
        End If

        Dim DOB As DateTime = DateTime.MinValue
        If (Not DateTime.TryParse(txtDOB.Text, DOB)) Then
            sErrors &= "Invalid DOB entered" & vbCrLf
        End If

        Dim dHt As Double = 0.0
        If (Not Double.TryParse(txtHeight.Text, dHt)) Then
            sErrors &= "Invalid subject height entered" & vbCrLf
        End If

        Dim dWt As Double = 0.0
        If (Not Double.TryParse(txtWeight.Text, dWt)) Then
            sErrors &= "Invalid subject weight entered" & vbCrLf
        End If

        ' Only the Process path, with popups on, rejects invalid input. Cleanup passes False and
        ' falls through to write.
        If sErrors.Length > 0 AndAlso bPopupErrors Then
            GlobalScope.MsgBox(sErrors, MsgBoxStyle.Critical, Nothing)
            Return False
        End If

        ' This field order must stay in step with ReadStudyOverviewFromFileIntoUI. A comma in the
        ' name or ID is written as ChrW(31) and turned back on reading.
        Dim sData As String = txtName.Text.Replace(",", ChrW(31)) & "," & txtID.Text.Replace(",", ChrW(31)) & "," & txtHeight.Text & "," & txtWeight.Text & ","

        If rbLeft.Checked Then
            sData &= "Left" & ","
        Else
            sData &= "Right" & ","
        End If

        ' A date that failed to parse stays at MinValue and is written as an empty field. For
        ' example, a DOB of "abc" produces ",,".
        If DOB <> DateTime.MinValue Then
            sData &= DOB.ToShortDateString()
        End If
        sData &= ","
        If TmpDate <> DateTime.MinValue Then
            sData &= TmpDate.ToShortDateString()
        End If
        sData &= "," & txtNotes.Text


        Try
            File.WriteAllText(FileName, sData)
        Catch ex As Exception
            ' This message appears even when bPopupErrors is False, and the method then returns
            ' False.
            GlobalScope.MsgBox("ERROR: Could not write to " & FileName & ". Check that the folder is not read-only.", MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Fields are read back by position in the order the writer uses: name, ID, height, weight,
    ''' hand, DOB, study date, notes. The limit of 8 keeps any commas in the notes, the last field,
    ''' inside that field; a comma typed into the height or weight shifts every later field, and a
    ''' file with fewer than 8 fields is ignored.
    ''' </summary>
    Private Function ReadStudyOverviewFromFileIntoUI(ByVal FileName As String) As Boolean
        Try
            Dim sData As String = File.ReadAllText(FileName)
            Dim sValues() As String = sData.Split(New Char() {","c}, 8)

            If sValues.Length = 8 Then
                txtName.SetText(sValues(0).Replace(ChrW(31), ","))
                txtID.SetText(sValues(1).Replace(ChrW(31), ","))

                Dim ht As Double
                ' If parsing fails, ht stays 0, so a stored "abc" comes back as "0".
                Double.TryParse(sValues(2), ht)
                txtHeight.SetText(ht.ToString())


                Dim wt As Double
                Double.TryParse(sValues(3), wt)
                txtWeight.SetText(wt.ToString())

                ' Because of Option Compare Text, "left" in the file also selects the left-hand
                ' button.
                If sValues(4) = "Left" Then
                    rbLeft.Checked = True
                Else
                    rbRight.Checked = True
                End If


                ' Both dates are put back as stored short-date text, without being parsed.
                txtDOB.SetText(sValues(5))
                txtDate.SetText(sValues(6))

                txtNotes.SetText(sValues(7))

                Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Trials are processed only after the subject details pass validation and are saved
        ' successfully.
        If WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), True) Then
            StartProcessingTrials(Nothing)
        End If
    End Sub

    Protected Overrides Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As System.Collections.Generic.List(Of String)
        ' Only group 0 exists, and any other index returns Nothing.
        If iGroup <> 0 Then
            Return Nothing
        End If

        Dim Trials As New List(Of String)

        For Each oRow As DataGridViewRow In gridCaptures.Rows
            ' Rows whose tick box is set are collected by bare file name, in grid order.
            If CBool(oRow.Cells(1).Value) Then
                Trials.Add(oRow.Cells(0).Value.ToString())
            End If
        Next oRow

        ' Group 0 is named "Condition 1".
        GroupName = "Condition " & CType(iGroup + 1, String)

        Return Trials
    End Function
End Class
