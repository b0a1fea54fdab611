' Drives a GolfTrak post-processing screen. It reshapes the main window and graph panes, then
' lists the .cap files of the current directory in a grid with a checkbox column. Subject details
' live in a comma-separated GolfTrak_subject.dat file, which is read during setup and written on
' cleanup and before processing. Clicking Process validates and saves those details, then starts
' trial processing. For that processing, GetTrialGroup supplies the checked captures, GetData the
' subject fields and PreTrialExport the script and report names. Option Compare Text makes string
' comparisons case-insensitive, including GetData's Select Case and the hand check on reading.
Option Compare Text

Friend Class GolfTrakControl
    Inherits ApplicationControlVerifyEvents

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The output names keep only the trial's base name, so a TrialName of C:\data\swing1.cap gives
    ''' swing1.xls and swing1_REPORT.xlsx, with no folder attached.
    ''' </summary>
    Protected Overrides Sub PreTrialExport(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        ' ExportScript is passed the script name
        ' ExportMetaDataFile is passed the desired .xls file name
        ' ExportExcelFile is passed the desired .xlsx file name

        ExportScript = ApplicationControl.GetApplicationFolder & "ExportGolfTrak.sky"

        'Choose the .xls filename here
        ExportMetaDataFile = IO.Path.GetFileNameWithoutExtension(TrialName) & ".xls"

        'Choose the .xlsx filename here
        ExportExcelFile = IO.Path.GetFileNameWithoutExtension(TrialName) & "_REPORT.xlsx"
        ' The report starts as a copy of the GolfTrak_report.xlsx template from the application
        ' folder. The value returned by the copy helper replaces the requested name, so the caller
        ' gets whatever name that helper reports.
        Dim sourceFile As String = ApplicationControl.GetApplicationFolder() & "GolfTrak_report.xlsx"
        ExportExcelFile = ApplicationControl.CopyFileWithInputAndChecking(sourceFile, ExportExcelFile)
        Return

    End Sub

    ''' <summary>
    ''' Changes to the loaded capture or the selected marker set trigger no action in this mode.
    ''' </summary>
    Public Overrides Sub LoadedCaptureChanged()

    End Sub


    Public Overrides Sub SelectedMarkerSetChanged()

    End Sub

    Public Overrides Function GetApplicationProgramMode() As Integer

        Return POSTPROCESSMODE

    End Function

    Protected Overrides Function GetApplicationName() As String

        Return "GolfTrak"

    End Function

    ''' <summary>
    ''' The name has no folder, so reading and writing resolve it against the current directory,
    ''' which is also where RefreshCaptureList looks for .cap files.
    ''' </summary>
    Protected Function GetSubjectInfoFileName() As String

        Return Me.GetApplicationName() + "_subject.dat"

    End Function

    ''' <summary>
    ''' Known names set DataValue and return 0. Any other name returns -1 and leaves DataValue as
    ''' passed in. Values are the raw text box contents, so height and weight arrive unvalidated
    ''' when this runs without a prior successful save.
    ''' </summary>
    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer

        ' must pass the subject information to the computation engine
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
            ' Any state other than Left checked reports Right, including neither button checked
            ' after ClearStudyOverviewUI.
            Case "SubjectHand"
                If rbLeft.Checked Then
                    DataValue = "Left"
                Else

                    DataValue = "Right"
                End If
                Return 0
        End Select


        Return -1

    End Function

    Protected Overrides Function PrepareUI() As Boolean

        'Hide all unused UI controls
        ApplicationControl.HideSmartForms()
        MainForm.mnuCloseCapture_Action()

        HideVerify()
        ApplicationControl.HideMenus()

        ApplicationControl.HideControl(MainForm.PPToolStrip)
        ApplicationControl.HideControl(MainForm.ctlMainMarkerSetSelector)
        GlobalScope.g_HotKeysForm.SetActive(False)

        ApplicationControl.ShowControl(MainForm.btnReturnToCortex)

        If Eagle_HasLanded() <> 0 Then
            MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        ' Set up the graphs for the visualization module
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        ' The same graphs file is loaded and also stored as the description file name before
        ' RegisterScripts runs.
        UserGraphs_Load(ApplicationControl.GetApplicationFolder() & "GolfTrak.graphs")

        g_GraphProperties.m_DescFilename = ApplicationControl.GetApplicationFolder() & "GolfTrak.graphs"
        g_GraphProperties.RegisterScripts()

            DrawRuler_SetDrawEvents(1)

            DrawRuler_SetDrawCycles(1)

            ' The capture grid is filled first. Then, if the subject file is missing, unreadable
            ' or lacks eight fields, the other fields are cleared, but the name text box keeps its
            ' current text.
            Me.RefreshCaptureList()


            If Not ReadStudyOverviewFromFileIntoUI(GetSubjectInfoFileName) Then
                ClearStudyOverviewUI(False)
            End If

        Return True

    End Function

    ''' <summary>
    ''' Saving without popups means invalid fields do not block the write. A failed write still
    ''' shows its message box, and True is returned either way.
    ''' </summary>
    Protected Overrides Function Cleanup() As Boolean

        WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), False)

        Return True

    End Function

    ''' <summary>
    ''' Only file names are stored, not full paths. Each row's checkbox cell starts unchecked, so
    ''' GetTrialGroup returns nothing until the user ticks rows.
    ''' </summary>
    Private Sub RefreshCaptureList()

        gridCaptures.Rows.Clear()
        Dim trialsArr As String()
        trialsArr = IO.Directory.GetFiles(CurDir, "*.cap")
        For Each trial As String In trialsArr
            Dim i As Integer = gridCaptures.Rows.Add(New Object() {IO.Path.GetFileName(trial)})
            gridCaptures.Rows.Item(i).Cells(1).Value = False
        Next trial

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

    ''' <summary>
    ''' Every problem is collected into one message. The write is blocked only when bPopupErrors is
    ''' True; otherwise invalid entries are still saved.
    ''' </summary>
    Private Function WriteStudyOverviewFromUIToFile(ByVal FileName As String, ByVal bPopupErrors As Boolean) As Boolean
        ' This function writes the Study Overview Panel to File
        Dim errorMsg As String = ""
        If txtName.Text.Length = 0 Then
            errorMsg = errorMsg + "Enter a valid subject name" & vbCrLf
        End If
        Dim theStudyDate As System.DateTime = System.DateTime.MinValue
        If Not Date.TryParse(txtDate.Text, theStudyDate) Then
            errorMsg = errorMsg + "Invalid date entered" & vbCrLf
        End If
        If txtID.Text.Length = 0 Then
            errorMsg = errorMsg + "Enter valid subject ID" & vbCrLf
        End If
        Dim theDob As Date = System.DateTime.MinValue
        If Not Date.TryParse(txtDOB.Text, theDob) Then
            errorMsg = errorMsg + "Invalid DOB entered" & vbCrLf
        End If
        ' A failed parse leaves 0, so with popups off a height of abc is written as 0.
        Dim subjectHeight As Double = 0
        If Not Double.TryParse(txtHeight.Text, subjectHeight) Then
            errorMsg = errorMsg + "Invalid subject height entered" & vbCrLf
        End If
        Dim subjectWeight As Double = 0
        If Not Double.TryParse(txtWeight.Text, subjectWeight) Then
            errorMsg = errorMsg + "Invalid subject weight entered" & vbCrLf
        End If
        If errorMsg.Length > 0 AndAlso bPopupErrors Then
            MsgBox(errorMsg, MsgBoxStyle.Critical, Nothing)
            Return False
        End If

        ' The field order (name, ID, height, weight, hand, DOB, study date, notes) must match the
        ' indexes read back in ReadStudyOverviewFromFileIntoUI.
        ' A comma in the name or ID is written as ChrW(31) and turned back on reading.
        Dim fileContents As String = txtName.Text.Replace(",", ChrW(31)) + "," + txtID.Text.Replace(",", ChrW(31)) + "," + subjectHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) + "," + subjectWeight.ToString(System.Globalization.CultureInfo.InvariantCulture) + ","
        ' The hand is written from rbLeft alone, so having neither button checked saves Right.
        If rbLeft.Checked Then
            fileContents &= "Left,"
        Else
            fileContents &= "Right,"
        End If
        If theDob <> System.DateTime.MinValue Then
            fileContents &= theDob.ToShortDateString()
        End If
        fileContents &= ","
        If theStudyDate <> System.DateTime.MinValue Then
            fileContents &= theStudyDate.ToShortDateString()
        End If
        ' Notes go last and are not escaped, because the reader's split limit keeps any commas in
        ' them.
        fileContents = fileContents + "," + txtNotes.Text
        Try
            System.IO.File.WriteAllText(FileName, fileContents)
        Catch ex As Exception
            MsgBox("ERROR: Could not write to " + FileName + ". Check that the folder is not read-only.")
            Return False
        End Try

        Return True
    End Function

    Private Function ReadStudyOverviewFromFileIntoUI(ByVal FileName As String) As Boolean
        ' This function reads the Study Overview Panel from File
        ' It returns true if successful, false otherwise
        Dim subjectHeight As Double = 0
        Dim subjectWeight As Double = 0
        Try
            Dim fileContents As String = System.IO.File.ReadAllText(FileName)
            ' Limiting the split to 8 puts everything after the seventh comma into fields(7). For
            ' example, Ann,42,1.7,60,Left,,,a, b restores the notes as a, b. A file with fewer
            ' than eight fields is rejected.
            Dim fields() As String = fileContents.Split(New Char() {","c}, 8)
            If fields.Length = 8 Then
                txtName.SetText(fields(0).Replace(ChrW(31), ","))
                txtID.SetText(fields(1).Replace(ChrW(31), ","))

                ' An unparsable number leaves 0, which is then shown in the current culture's
                ' format.
                Double.TryParse(fields(2), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, subjectHeight)
                txtHeight.SetText(subjectHeight.ToString)

                Double.TryParse(fields(3), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, subjectWeight)
                txtWeight.SetText(subjectWeight.ToString)
                ' Anything other than Left, compared case-insensitively, selects the right-hand
                ' button.
                If fields(4) = "Left" Then
                    rbLeft.Checked = True
                Else
                    rbRight.Checked = True
                End If
                ' The dates are put back as the saved text without parsing, so they are only
                ' validated at the next save.
                txtDOB.SetText(fields(5))
                txtDate.SetText(fields(6))
                txtNotes.SetText(fields(7))
                Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    Private Sub btnProcess_Click(sender As Object, e As EventArgs) Handles btnProcess.Click

        ' Processing starts only after the details pass validation and the file is written.
        ' Otherwise the error message box stays as the only feedback.
        If WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName(), True) Then
            Me.StartProcessingTrials(Nothing)
        End If

    End Sub

    Protected Overrides Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As List(Of String)

        ' This routine returns the selected set based upon the iGroup parameter
        If iGroup <> 0 Then
            Return Nothing
        End If

        Dim trialArr As List(Of String) = New List(Of String)()
        For Each row As DataGridViewRow In gridCaptures.Rows
            Dim ckVal As Boolean = CBool(row.Cells(1).Value)
            If ckVal = True Then
                ' The grid holds bare file names, so the trials are names relative to the current
                ' directory. For group 0, GroupName becomes Condition 1.
                trialArr.Add(row.Cells(0).Value.ToString())
            End If
        Next

        GroupName = "Condition " & CStr(iGroup + 1)
        Return trialArr

    End Function

End Class
