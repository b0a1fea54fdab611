' Builds the JumpTrak screen inside Cortex: it collects subject details, lists the capture files
' in the current folder, and starts the base class's trial processing for the captures ticked in
' the grid. PrepareUI hides most of Cortex and lays out a 3D pane and a graphs pane. It then fills
' the capture grid and restores subject details from a comma-separated file in the current folder.
' The Process button validates and writes those details before processing starts, and Cleanup
' writes them again without showing popups. GetData, GetTrialGroup and PreTrialExport are
' overrides that supply subject values, the ticked capture names and the export file names. Option
' Compare Text makes every string comparison below case-insensitive.
Option Compare Text

Friend Class JumpTrakControl
    Inherits ApplicationControlVerifyEvents

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Output names come from the trial name without its extension, so "Jump1.cap" gives metadata
    ''' "Jump1.xls" and report "Jump1_REPORT.xlsx". The report template is then copied, and
    ''' ExportExcelFile takes whatever name the copy helper returns.
    ''' </summary>
    Protected Overrides Sub PreTrialExport(TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        ExportScript = GetApplicationFolder() & "ExportJumpTrak.sky"
        ExportMetaDataFile = IO.Path.GetFileNameWithoutExtension(TrialName) & ".xls"
        ExportExcelFile = IO.Path.GetFileNameWithoutExtension(TrialName) & "_REPORT.xlsx"
        Dim TemplateExcelFileName As String = GetApplicationFolder() & "JumpTrakApp_report.xlsx"
        ExportExcelFile = CopyFileWithInputAndChecking(TemplateExcelFileName, ExportExcelFile)
    End Sub

    Public Overrides Sub LoadedCaptureChanged()

    End Sub

    Public Overrides Sub SelectedMarkerSetChanged()

    End Sub

    Public Overrides Function GetApplicationProgramMode() As Integer
        Return POSTPROCESSMODE
    End Function

    Protected Overrides Function GetApplicationName() As String
        Return "JumpTrak"
    End Function

    ''' <summary>
    ''' The name has no folder part, so the file is resolved against the current directory, which is
    ''' the same folder RefreshCaptureList scans.
    ''' </summary>
    Protected Function GetSubjectInfoFileName() As String
        Return GetApplicationName() & "_subject.dat"
    End Function

    ''' <summary>
    ''' Returns 0 for a known name and -1 otherwise, leaving DataValue unchanged. Names match
    ''' case-insensitively. SubjectHand reports "Right" whenever the left button is unchecked,
    ''' including when neither button is set.
    ''' </summary>
    Protected Overrides Function GetData(DataName As String, ByRef DataValue As Object) As Integer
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
            Case Else
                Return -1   'failure
        End Select
        Return 0
    End Function

    Protected Overrides Function PrepareUI() As Boolean
        'cortex is up at this point - this will be run in normal cortex mode
        'so we just want to do whatever passive UI editing or
        'actions are appropriate for this app, like load a graph layout or a 
        'skeleton for example... or set the corrrect markersets
        HideSmartForms()
        ' Closes any loaded capture before the panes are reconfigured.
        MainForm.mnuCloseCapture_Action()

        HideVerify()

        HideMenus()

        HideControl(MainForm.PPToolStrip)

        HideControl(MainForm.ctlMainMarkerSetSelector)

        g_HotKeysForm.SetActive(False)

        ShowControl(MainForm.btnReturnToCortex)

        If Eagle_HasLanded() Then
            MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0) 'TopBottom

        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")

        MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        UserGraphs_Load(GetApplicationFolder() & "JumpTrak.graphs")

        ' Points the graph description at the same file just loaded, before RegisterScripts runs.
        g_GraphProperties.m_DescFilename = GetApplicationFolder() & "JumpTrak.graphs"
        g_GraphProperties.RegisterScripts()

        DrawRuler_SetDrawEvents(1)
        DrawRuler_SetDrawCycles(1)

        RefreshCaptureList()

        ' A missing, unreadable or short file clears every field except the name.
        If ReadStudyOverviewFromFileIntoUI(GetSubjectInfoFileName()) = False Then
            ClearStudyOverviewUI(False)
        End If

        Return True
    End Function

    Protected Overrides Function Cleanup() As Boolean
        ' The write runs with popups off, so validation errors do not block it, and incomplete or
        ' invalid details are still saved.
        WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), False)

        Return True
    End Function

    ''' <summary>
    ''' Column 0 gets the file name and column 1 the process tick, which starts unticked. Only *.cap
    ''' files directly in the current directory are listed.
    ''' </summary>
    Private Sub RefreshCaptureList()
        gridCaptures.Rows.Clear()
        Dim allFiles() As String = IO.Directory.GetFiles(CurDir(), "*.cap")
        For Each fileName As String In allFiles
            Dim iRow As Integer = gridCaptures.Rows.Add(IO.Path.GetFileName(fileName))
            gridCaptures.Rows(iRow).Cells(1).Value = False  'process
        Next
    End Sub

    Private Sub ClearStudyOverviewUI(bPatientNameToo As Boolean)
        If bPatientNameToo Then txtName.SetText("")
        txtDate.SetText("")
        txtID.SetText("")
        txtDOB.SetText("")
        txtNotes.SetText("")
        ' Only the left button is cleared, so neither hand may be selected. GetData and the writer
        ' then both treat the hand as "Right".
        rbLeft.Checked = False

        txtHeight.SetText("")
        txtWeight.SetText("")
    End Sub

    ''' <summary>
    ''' Every failing check adds a line, so the user sees all problems at once. Only when
    ''' bPopupErrors is True do errors stop the write and return False.
    ''' </summary>
    Private Function WriteStudyOverviewFromUIToFile(FileName As String, bPopupErrors As Boolean) As Boolean
        Dim sError As String = ""
        If txtName.Text.Length = 0 Then
            sError &= "Enter a valid subject name" & vbCrLf
        End If

        Dim dtDate As DateTime = Nothing
        If DateTime.TryParse(txtDate.Text, dtDate) = False Then
            sError &= "Invalid date entered" & vbCrLf
        End If

        If txtID.Text.Length = 0 Then
            sError &= "Enter valid subject ID" & vbCrLf
        End If

        Dim dtDOB As DateTime = Nothing
        If DateTime.TryParse(txtDOB.Text, dtDOB) = False Then
            sError &= "Invalid DOB entered" & vbCrLf
        End If

        Dim dHeight As Double = 0
        If Double.TryParse(txtHeight.Text, dHeight) = False Then
            sError &= "Invalid subject height entered" & vbCrLf
        End If

        Dim dWeight As Double = 0
        If Double.TryParse(txtWeight.Text, dWeight) = False Then
            sError &= "Invalid subject weight entered" & vbCrLf
        End If

        If sError.Length > 0 AndAlso bPopupErrors Then
            MsgBox(sError, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), Nothing)
            Return False
        End If

        Dim sWrite As String

        ' The record has eight comma-separated fields: name, ID, height, weight, hand, DOB, study
        ' date, notes. This order must match the reader. Height and weight are written as typed,
        ' not as parsed numbers.
        sWrite = EncodeField(txtName.Text) & "," & EncodeField(txtID.Text) & "," & txtHeight.Text & "," &
                 txtWeight.Text & ","
        If rbLeft.Checked Then
            sWrite &= "Left" & ","
        Else
            sWrite &= "Right" & ","
        End If

        ' A failed parse leaves DateTime.MinValue, which equals Nothing here, so that date field
        ' is written empty but its comma is kept.
        If dtDOB <> Nothing Then
            sWrite &= dtDOB.ToShortDateString()
        End If
        sWrite &= ","
        If dtDate <> Nothing Then
            sWrite &= dtDate.ToShortDateString()
        End If

        sWrite &= "," & txtNotes.Text

        Try
            IO.File.WriteAllText(FileName, sWrite)
        Catch ex As Exception
            ' Returning False here stops btnProcess_Click from starting processing.
            MsgBox("ERROR: Could not write to " & FileName & ". Check that the folder is not read-only.", MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try
        Return True
    End Function

    Private Function ReadStudyOverviewFromFileIntoUI(FileName As String) As Boolean
        Try
            Dim sText As String = IO.File.ReadAllText(FileName)
            ' The limit of 8 keeps any commas in the notes, the last field, inside that field. A
            ' comma in name or ID is stored as ChrW(31) and restored here; a comma in any other
            ' earlier field shifts every later field, and a file with fewer than 8
            ' fields is rejected.
            Dim sSplit As String() = sText.Split(New Char() {","c}, 8)
            If sSplit.Length = 8 Then
                txtName.SetText(DecodeField(sSplit(0)))
                txtID.SetText(DecodeField(sSplit(1)))
                Dim dHeight As Double
                ' An unparsable value leaves 0, so the box shows "0" rather than the stored text.
                Double.TryParse(sSplit(2), dHeight)
                txtHeight.SetText(dHeight.ToString())
                Dim dWeight As Double
                Double.TryParse(sSplit(3), dWeight)
                txtWeight.SetText(dWeight.ToString())
                ' Any hand value other than "Left" (compared case-insensitively) selects right.
                If sSplit(4) = "Left" Then
                    rbLeft.Checked = True
                Else
                    rbRight.Checked = True
                End If

                ' Both dates are placed as stored, in short-date form, without being re-parsed.
                txtDOB.SetText(sSplit(5))
                txtDate.SetText(sSplit(6))
                txtNotes.SetText(sSplit(7))
                Return True
            End If
        Catch

        End Try

        ' Any read failure is swallowed by the empty Catch and reported only through this False.
        Return False
    End Function

    ''' <summary>
    ''' Commas in name and ID are swapped for ChrW(31) so they cannot split the record. DecodeField
    ''' reverses this, so "Lee, Ann" is read back unchanged.
    ''' </summary>
    Private Shared Function EncodeField(s As String) As String
        Return s.Replace(","c, ChrW(31))
    End Function

    Private Shared Function DecodeField(s As String) As String
        Return s.Replace(ChrW(31), ","c)
    End Function

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Processing starts only after the subject details pass validation and are saved.
        If WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), True) = True Then
            MyBase.StartProcessingTrials(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Only group 0 exists. Any other index returns Nothing and leaves GroupName unchanged. Group 0
    ''' is named "Condition 1" and lists the ticked capture names in grid order.
    ''' </summary>
    Protected Overrides Function GetTrialGroup(iGroup As Integer, ByRef GroupName As String) As List(Of String)
        If iGroup <> 0 Then
            Return Nothing
        End If
        Dim result As New List(Of String)
        For Each row As DataGridViewRow In Me.gridCaptures.Rows
            If CType(row.Cells(1).Value, Boolean) Then
                result.Add(row.Cells(0).Value.ToString())
            End If
        Next
        GroupName = "Condition " & (iGroup + 1)
        Return result
    End Function
End Class
