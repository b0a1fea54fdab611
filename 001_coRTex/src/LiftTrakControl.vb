' Runs the LiftTrak panel in post-processing mode. It lists the current directory's capture files
' in a checkbox grid and keeps subject details in text boxes, stored in a comma-separated file.
' PrepareUI sets up the panes and graphs and loads that file into the boxes. Cleanup saves it
' silently, and the Process button saves it with validation before starting trial processing. The
' base class then calls GetTrialGroup for the checked captures, GetData for subject fields by
' name, and PreTrialExport for each trial's script and output files.
Option Compare Text

Imports System.IO

Friend Class LiftTrakControl
	Inherits ApplicationControlVerifyEvents

    ''' <summary>
    ''' Output names come from the trial name without folder or extension. For example,
    ''' "C:\data\Lift1.cap" gives "Lift1.xls" and "Lift1_REPORT.xlsx", while the script is always
    ''' ExportLiftTrak.sky from the application folder.
    ''' </summary>
    Protected Overrides Sub PreTrialExport(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        'Set the Script txt file to export
        ExportScript = GetApplicationFolder() + "ExportLiftTrak.sky"

        'Set the metadata file to be created
        ExportMetaDataFile = Path.GetFileNameWithoutExtension(TrialName) + ".xls"

        'Assign the report file to open
        ExportExcelFile = Path.GetFileNameWithoutExtension(TrialName) + "_REPORT.xlsx"
        ' The report template in the application folder is copied to the trial-named file, and the
        ' name the copy call returns replaces ExportExcelFile as the report to open.
        Dim sourceFile As String = GetApplicationFolder() + "LiftTrak_REPORT.xlsx"
        ExportExcelFile = CopyFileWithInputAndChecking(sourceFile, ExportExcelFile)
 
    End Sub

    ''' <summary>
    ''' Capture changes need no response in this panel, so this override is empty.
    ''' </summary>
    Public Overrides Sub LoadedCaptureChanged()
    End Sub

    ''' <summary>
    ''' Marker-set changes are likewise ignored.
    ''' </summary>
    Public Overrides Sub SelectedMarkerSetChanged()
    End Sub


    Public Overrides Function GetApplicationProgramMode() As Integer
        Return POSTPROCESSMODE
    End Function

    Protected Overrides Function GetApplicationName() As String
        Return "LiftTrak"
    End Function
    ''' <summary>
    ''' The name "LiftTrak_subject.dat" has no folder, so file reads and writes resolve it against
    ''' the current directory, the same one RefreshCaptureList scans.
    ''' </summary>
    Protected Function GetSubjectInfoFileName() As String
        Return GetApplicationName() + "_subject.dat"
    End Function


    ''' <summary>
    ''' Returns 0 and the text box contents for a known field name. For any other name it returns -1
    ''' and leaves DataValue unchanged.
    ''' </summary>
    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        ' Option Compare Text makes these matches case-insensitive, so "subjectname" also selects
        ' the first case.
        Select Case DataName
            Case "SubjectName"
                DataValue = txtName.Text
                Return 0
            Case "StudyDate"
                DataValue = txtDate.Text

                Return 0
            Case "SubjectID"
                DataValue = txtID.Text
                Return 0

            Case "SubjectDOB"
                DataValue = txtDOB.Text
                Return 0
            Case "SubjectHeight"
                DataValue = txtHeight.Text
                Return 0

            Case "SubjectWeight"
                DataValue = txtWeight.Text
                Return 0
            Case "Notes"
                DataValue = txtNotes.Text
                Return 0
            Case Else
                Return -1
        End Select
    End Function

    Protected Overrides Function PrepareUI() As Boolean
        ApplicationControl.HideSmartForms()
        MainForm.mnuCloseCapture_Action()
        HideVerify()
        ApplicationControl.HideMenus()
        ApplicationControl.HideControl(MainForm.PPToolStrip)
        ApplicationControl.HideControl(MainForm.ctlMainMarkerSetSelector)

        GlobalScope.g_HotKeysForm.SetActive(False)

        ApplicationControl.ShowControl(MainForm.btnReturnToCortex)

        If EVaRT_dll_Declarations.Eagle_HasLanded() <> 0 Then
            MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        ' The display is split top and bottom: pane 1 shows the 3D view and pane 3 shows the
        ' presentation graphs.
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        ' The same LiftTrak.graphs path is loaded into the graph engine and recorded in
        ' g_GraphProperties before its scripts are registered.
        EVaRT_dll_Declarations.UserGraphs_Load(GetApplicationFolder() + "LiftTrak.graphs")
        g_GraphProperties.m_DescFilename = GetApplicationFolder() + "LiftTrak.graphs"
        g_GraphProperties.RegisterScripts()

        EVaRT_dll_Declarations.DrawRuler_SetDrawEvents(1)
        EVaRT_dll_Declarations.DrawRuler_SetDrawCycles(1)

        RefreshCaptureList()
        ' A missing or unreadable file, or one without seven fields, leaves the boxes as they were
        ' before clearing. Every field except the name is then emptied.
        If ReadStudyOverviewFromFileIntoUI(GetSubjectInfoFileName()) = False Then
            ClearStudyOverviewUI(False)
        End If
        Return True
    End Function

    Protected Overrides Function Cleanup() As Boolean
        ' With popups off, validation errors do not stop the write, so whatever is typed is still
        ' saved on exit.
        WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName, False)
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch. Column 0 holds each capture's file name and column 1 its
    ''' checkbox, which always starts unchecked.
    ''' </summary>
    Private Sub RefreshCaptureList()
        gridCaptures.Rows.Clear()
        Dim CapFiles() As String
        CapFiles = Directory.GetFiles(CurDir, "*.cap")

        For Each capFile As String In CapFiles
            ' Rows.Add returns the new row's index, which is used to reach that row's checkbox
            ' cell.
            gridCaptures.Rows(gridCaptures.Rows.Add(Path.GetFileName(capFile))).Cells(1).Value = False
        Next
    End Sub

    ''' <summary>
    ''' The only caller here passes False, which keeps the subject name.
    ''' </summary>
    Private Sub ClearStudyOverviewUI(ByVal bPatientNameToo As Boolean)
        If (bPatientNameToo = True) Then
            txtName.SetText("")
        End If
        txtDate.SetText("")
        txtID.SetText("")
        txtDOB.SetText("")
        txtNotes.SetText("")
        txtHeight.SetText("")
        txtWeight.SetText("")
    End Sub

    Private Function WriteStudyOverviewFromUIToFile(ByVal FileName As String, ByVal bPopupErrors As Boolean) As Boolean
        ' Parse each subject entry for validity.
        ' The file to write to holds the data comma separated, without extra labels:
        '    Name,ID,Height,Weight,DOB,Date,Notes

        Dim ErrorMsg As String = ""
        If (txtName.Text.Length = 0) Then
            ErrorMsg = ErrorMsg + "Enter a valid subject name" + vbCrLf
        End If

        Dim StudyDate As DateTime = DateTime.MinValue
        If (DateTime.TryParse(txtDate.Text, StudyDate) = False) Then
            ErrorMsg = ErrorMsg + "Invalid date entered" + vbCrLf
        End If

        If (txtID.Text.Length = 0) Then
            ErrorMsg = ErrorMsg + "Enter valid subject ID" + vbCrLf
        End If

        Dim SubjectDOB As DateTime = DateTime.MinValue
        If (DateTime.TryParse(txtDOB.Text, SubjectDOB) = False) Then
            ErrorMsg = ErrorMsg + "Invalid DOB entered" + vbCrLf
        End If

        Dim PatientHeight As Double = 0.0
        If (Double.TryParse(txtHeight.Text, PatientHeight) = False) Then
            ErrorMsg = ErrorMsg + "Invalid subject height entered" + vbCrLf
        End If

        Dim PatientWeight As Double = 0.0
        If (Double.TryParse(txtWeight.Text, PatientWeight) = False) Then
            ErrorMsg = ErrorMsg + "Invalid subject weight entered" + vbCrLf
        End If

        ' Errors block saving only when popups are on; otherwise the checks have no effect on the
        ' result.
        If ((ErrorMsg.Length > 0) AndAlso (bPopupErrors = True)) Then
            MsgBox(ErrorMsg, MsgBoxStyle.Critical)
            Return False
        End If

        ' Fields are written in the order Name,ID,Height,Weight,DOB,Date,Notes, which
        ' ReadStudyOverviewFromFileIntoUI depends on. A comma in the name or ID is written as
        ' ChrW(31) and turned back on reading.
        Dim SubjectInfoString As String = txtName.Text.Replace(",", ChrW(31)) + "," + txtID.Text.Replace(",", ChrW(31)) + "," + txtHeight.Text + "," + txtWeight.Text + ","
        ' A date that failed to parse stays MinValue and is written as an empty field. With blank
        ' DOB and study date, the line becomes "Jo,7,1.8,80,,,ok". Dates use the current culture's
        ' short format.
        If (SubjectDOB <> DateTime.MinValue) Then
            SubjectInfoString += SubjectDOB.ToShortDateString
        End If
        SubjectInfoString += ","
        If (StudyDate <> DateTime.MinValue) Then
            SubjectInfoString += StudyDate.ToShortDateString
        End If
        SubjectInfoString = SubjectInfoString + "," + txtNotes.Text

        Try
            System.IO.File.WriteAllText(FileName, SubjectInfoString)
        Catch ex As Exception
            If bPopupErrors Then MsgBox("ERROR: Could not write to " + FileName + ". Check that the folder is not read-only.")
            Return False
        End Try
        Return True
    End Function

    Private Function ReadStudyOverviewFromFileIntoUI(ByVal FileName As String) As Boolean
        ' Read file into UI. The file is assumed to be comma separated with no extra labels.

        Try
            Dim FileContents As String = System.IO.File.ReadAllText(FileName)

            ' Limit the split to 7 so the trailing Notes field can hold commas. Commas in the name
            ' and ID are stored as ChrW(31); a comma in any other earlier field shifts every later
            ' field by one.
            Dim ContentsParsed() As String = FileContents.Split(New Char() {","c}, 7)
            ' Exactly seven parts are required. A file with fewer commas returns False without
            ' touching the UI.
            If ((ContentsParsed.Length = 7)) Then
                txtName.SetText(ContentsParsed(0).Replace(ChrW(31), ","))
                txtID.SetText(ContentsParsed(1).Replace(ChrW(31), ","))
                Dim PatientHeight As Double
                ' A failed parse leaves the value at 0, so the height box shows "0" rather than
                ' the stored text. The weight below behaves the same way.
                Double.TryParse(ContentsParsed(2), PatientHeight)
                txtHeight.SetText(PatientHeight.ToString)
                Dim PatientWeight As Double
                Double.TryParse(ContentsParsed(3), PatientWeight)
                txtWeight.SetText(PatientWeight.ToString)
                ' Dates are shown as stored text and are only validated on the next write.
                txtDOB.SetText(ContentsParsed(4))
                txtDate.SetText(ContentsParsed(5))
                txtNotes.SetText(ContentsParsed(6))

                Return True
            End If
        Catch
        End Try

        Return False
    End Function


    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Saving with popups doubles as validation: any invalid field shows the error list and
        ' processing does not start.
        If (WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName, True) = False) Then
            Return
        End If

        StartProcessingTrials(Nothing)
    End Sub

    Protected Overrides Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As List(Of String)
        ' Only index 0 is a group, so all checked captures form one group named "Condition 1". Any
        ' other index returns Nothing.
        If (iGroup <> 0) Then
            Return Nothing
        End If

        Dim TrialGroupCollection As New List(Of String)

        For Each row As DataGridViewRow In gridCaptures.Rows
            ' CBool reads the checkbox state that RefreshCaptureList set to False when it built
            ' the row.
            If CBool(row.Cells(1).Value) Then
                TrialGroupCollection.Add(row.Cells(0).Value.ToString)
            End If
        Next
        GroupName = "Condition " + (iGroup + 1).ToString
        Return TrialGroupCollection
    End Function

End Class
