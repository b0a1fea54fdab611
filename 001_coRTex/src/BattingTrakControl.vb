Option Compare Text
Imports CortexTypes
Imports System.IO
Imports OfficeOpenXml

Friend Class BattingTrakControl
    Inherits ApplicationControlVerifyEvents

    Protected Overrides Sub PreTrialExport(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        ExportScript = GetApplicationFolder() & "ExportBaseballSwing.sky"
        ' For example, "Swing01.cap" gives "Swing01.xls" and "Swing01_REPORT.xlsx".
        ExportMetaDataFile = System.IO.Path.GetFileNameWithoutExtension(TrialName) & ".xls"
        ExportExcelFile = System.IO.Path.GetFileNameWithoutExtension(TrialName) & "_REPORT.xlsx"

        Dim strSource As String = GetApplicationFolder() & "BaseballBattingApp_report.xlsx"
        ' The report name is replaced by whatever the copy of the template returns.
        ExportExcelFile = CopyFileWithInputAndChecking(strSource, ExportExcelFile)

    End Sub

    Public Overrides Sub LoadedCaptureChanged()

    End Sub

    Public Overrides Sub SelectedMarkerSetChanged()

    End Sub

#Region " IControlActivation interface "


    Public Overloads Overrides Function GetApplicationProgramMode() As Integer
        Return POSTPROCESSMODE
    End Function

    Protected Overrides Function GetApplicationName() As String
        Return "BattingTrak"
    End Function

    Protected Function GetSubjectInfoFileName() As String
        ' This is a bare file name, "BattingTrak_subject.dat", so it is resolved against the
        ' current directory.
        Return GetApplicationName() & "_subject.dat"
    End Function

    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        Select Case DataName
            Case "SubjectName"
                DataValue = txtName.Text
            Case "StudyDate"
                DataValue = txtDate.Text
            Case "SubjectID"
                DataValue = txtID.Text
            Case "SubjectDOB"
                DataValue = txtDOB.Text
            Case "SubjectHeight"
                DataValue = txtHeight.Text
            Case "SubjectWeight"
                DataValue = txtWeight.Text
            Case "Notes"
                DataValue = txtNotes.Text
            Case "SubjectHand"
                If rbLeft.Checked Then
                    DataValue = "Left"
                Else
                    DataValue = "Right"
                End If
            ' Known names return 0 and unknown names return -1, leaving DataValue unchanged.
            Case Else
                Return -1
        End Select
        Return 0
    End Function

    Protected Overrides Function PrepareUI() As Boolean
        'Hide any registered smartforms etc. so they start hidden
        HideSmartForms()

        'Close caprture
        MainForm.mnuCloseCapture_Action()

        'Hide the verify things
        HideVerify()

        'Hide the menus
        HideMenus()

        'Hide the unneeded toolbars
        HideControl(MainForm.PPToolStrip)
        HideControl(MainForm.ctlMainMarkerSetSelector)

        'hide hot keys form
        g_HotKeysForm.SetActive(False)

        ShowControl(MainForm.btnReturnToCortex)

        If Eagle_HasLanded() Then
            'pass the live mode disconnect notification to the control if required
            MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        ' Setup two bindings here
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, Nothing)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        UserGraphs_Load(GetApplicationFolder() & "baseballswing.graphs")
        g_GraphProperties.m_DescFilename = GetApplicationFolder() & "baseballswing.graphs"
        g_GraphProperties.RegisterScripts()

        DrawRuler_SetDrawEvents(1)
        DrawRuler_SetDrawCycles(1)

        ' Now prepopulate list with any supplied capture files
        RefreshCaptureList()

        ' If the file is missing or malformed, every field except the name is cleared.
        If ReadStudyOverviewFromFileIntoUI(GetSubjectInfoFileName) = False Then
            ClearStudyOverviewUI(False)
        End If
        Return True
    End Function

    Protected Overrides Function Cleanup() As Boolean
        ' Errors are not shown here, and closing always reports success whatever the write
        ' returned.
        WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName, False)
        Return True
    End Function

#End Region


    Private Sub RefreshCaptureList()
        gridCaptures.Rows.Clear()
        ' This reads only the current directory, the same folder the relative subject file name
        ' resolves to. Clearing the grid first keeps repeated refreshes from duplicating rows.
        Dim files() As String = System.IO.Directory.GetFiles(CurDir, "*.cap")
        For Each strFile In files
            Dim idx As Integer = gridCaptures.Rows.Add(System.IO.Path.GetFileName(strFile))
            ' Rows start unticked, so a trial is processed only if the user ticks it.
            gridCaptures.Rows(idx).Cells(1).Value = False
        Next
    End Sub

    Private Sub ClearStudyOverviewUI(ByVal bPatientNameToo As Boolean)
        If bPatientNameToo Then txtName.SetText("")
        txtDate.SetText("")
        txtID.SetText("")
        txtDOB.SetText("")
        txtNotes.SetText("")
        ' Unchecking Left does not check Right. With neither checked, GetData and the saved file
        ' both report "Right".
        rbLeft.Checked = False
        txtHeight.SetText("")
        txtWeight.SetText("")
    End Sub
    ''' <summary>
    ''' Currently, the BattingTrak app data entry hints at saving to a file , here we load data from the UI
    ''' And save them to file, not necessarily to a spreadsheet. This is then passed to the processing script
    ''' </summary>
    Private Function WriteStudyOverviewFromUIToFile(ByVal FileName As String, ByVal bPopupErrors As Boolean) As Boolean
        Dim Errormessage As String = ""
        Dim tmpDate As DateTime
        Dim tmpDOB As DateTime
        Dim tmpHeight As Double
        Dim tmpWeight As Double
        If txtName.Text.Length = 0 Then Errormessage &= "Enter a valid subject name" & vbCrLf
        tmpDate = Nothing
        If DateTime.TryParse(txtDate.Text, tmpDate) = False Then Errormessage &= "Invalid date entered" & vbCrLf
        If txtID.Text.Length = 0 Then Errormessage &= "Enter valid subject ID" & vbCrLf
        tmpDOB = Nothing
        If DateTime.TryParse(txtDOB.Text, tmpDOB) = False Then Errormessage &= "Invalid DOB entered" & vbCrLf

        tmpHeight = 0.0
        If Double.TryParse(txtHeight.Text, tmpHeight) = False Then Errormessage &= "Invalid subject height entered" & vbCrLf
        tmpWeight = 0.0
        If Double.TryParse(txtWeight.Text, tmpWeight) = False Then Errormessage &= "Invalid subject weight entered" & vbCrLf

        ' Errors only block the save when bPopupErrors is True. With False, as Cleanup passes, the
        ' fields are written as entered even if they failed validation.
        If Errormessage.Length > 0 AndAlso bPopupErrors Then
            'We got errors, popup message box with errors
            MsgBox(Errormessage, MsgBoxStyle.Critical)
            Return False
        Else
            'NOTE that the file is a CSV one with ',' characters delimiting the fields
            ' Commas in the name and ID are stored as ';'; the notes are last, so the reader keeps any
            ' commas in them.
            Dim sb As String = txtName.Text.Replace(",", ";") & "," & txtID.Text.Replace(",", ";") & "," & txtHeight.Text & "," & txtWeight.Text & ","

            If rbLeft.Checked Then
                sb &= "Left,"
            Else
                sb &= "Right,"
            End If
            ' A failed TryParse leaves the value at DateTime.MinValue, so the field is written
            ' empty. The comma after it is always added, keeping the field count at eight.
            If tmpDOB <> DateTime.MinValue Then sb &= tmpDOB.ToShortDateString()
            sb &= ","

            If tmpDate <> DateTime.MinValue Then sb &= tmpDate.ToShortDateString()
            sb &= "," & txtNotes.Text

            Try
                System.IO.File.WriteAllText(FileName, sb)
            Catch E As Exception
                ' This message appears even when bPopupErrors is False.
                MsgBox("ERROR: Could not write to " & FileName & ". Check that the folder is not read-only.")
                Return False
            End Try
            Return True
        End If

    End Function
    Private Function ReadStudyOverviewFromFileIntoUI(ByVal FileName As String) As Boolean
        Try
            ' Any read failure, including a missing file, falls through and returns False.
            Dim filetext As String = System.IO.File.ReadAllText(FileName)
            Dim lines() As String = filetext.Split(New Char() {","c}, 8)
            ' Exactly eight comma-separated fields are required. The eighth, the notes, takes the
            ' rest of the text, commas included. Commas in the name and ID are saved as ';'.
            If lines.Length = 8 Then
                ' populate UI elements with this data
                txtName.SetText(lines(0))
                txtID.SetText(lines(1))
                Dim h As Double
                ' An unparsable value leaves h at 0, so the box shows "0" rather than the stored
                ' text.
                Double.TryParse(lines(2), h)
                txtHeight.SetText(h.ToString)
                Dim w As Double
                Double.TryParse(lines(3), w)
                txtWeight.SetText(w.ToString)
                If lines(4) = "Left" Then
                    rbLeft.Checked = True
                Else
                    rbRight.Checked = True
                End If
                txtDOB.SetText(lines(5))
                txtDate.SetText(lines(6))
                txtNotes.SetText(lines(7))
                Return True
            End If
        Catch e As Exception
            'Ignore all errors
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Trials are processed only after the subject details pass validation and are saved.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click

        ' Hand off to relevant function
        If WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), True) Then StartProcessingTrials(Nothing)

    End Sub
    Protected Overrides Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As List(Of String)
        ' Only group 0 exists, and it is named "Condition 1". Any other index returns Nothing.
        If iGroup <> 0 Then Return Nothing
        Dim TrialGroup As New List(Of String)
        For Each row As DataGridViewRow In gridCaptures.Rows
            ' The cell value is converted to Boolean. RefreshCaptureList sets every row to False,
            ' and users cannot add rows, so the value is never Nothing.
            If row.Cells(1).Value Then
                TrialGroup.Add(row.Cells(0).Value.ToString())
            End If
        Next
        GroupName = "Condition " & (iGroup + 1)
        Return TrialGroup
    End Function

End Class
