' Runs a gait-analysis screen in either walking or running mode: it collects subject details, lets
' the user place capture files from the current folder into three condition lists, and then starts
' trial processing. PrepareUI loads the saved subject overview into the form and lists unassigned
' captures, and Cleanup writes the form back to the same one-line CSV file. The Process button
' validates the form, saves it, copies the report workbook and starts processing. During
' processing the base class calls GetTrialGroup, GetData and PreTrialExport. Those calls share the
' current condition and trial index, and m_ReportName.
Option Compare Text

Imports Alternet.Syntax
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Common
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Friend Class GaitControl
    Inherits ApplicationControlVerifyEvents
    Implements ConditionTrialsPicker.TrialSource

    ''' <summary>
    ''' The mode decides what GetApplicationName returns, and that name also names the subject file,
    ''' so walking and running keep separate files ("Gait_subject.dat" and "RunTrak_subject.dat").
    ''' </summary>
    Enum eGaitType
        Walking
        Running
    End Enum

    ''' <summary>
    ''' Set only in the constructor, and read through GetApplicationName.
    ''' </summary>
    Private m_GaitType As eGaitType
    ''' <summary>
    ''' Stays Nothing until btnProcess_Click copies the report workbook; PreTrialExport passes it on
    ''' as the Excel target.
    ''' </summary>
    Private m_ReportName As String = Nothing
    Public Sub New(GaitType As eGaitType)

        ' This call is required by the designer.
        InitializeComponent()

        ' Must be assigned before GetApplicationName runs on the next line, because that method
        ' branches on it.
        m_GaitType = GaitType

        AppLabel.Text = GetApplicationName()

        ' Running mode shows "RunTrak" and walking mode shows "GaitTrak", which differs from the
        ' "Gait" used in file names.
        If m_GaitType = eGaitType.Running Then
            AppLabel.Text = GetApplicationName()
        Else
            AppLabel.Text = "GaitTrak"
        End If


        ' Registers this control with each picker, so a picker's request for a trial reads the
        ' grid's selected row through GetTrial.
        cond1.SetTrialSource(Me)
        cond2.SetTrialSource(Me)
        cond3.SetTrialSource(Me)

    End Sub

#Region "ApplicationControl Events"


    ''' <summary>
    ''' The export script is set for every trial, but the metadata and Excel names are set only for
    ''' the last trial of the current condition. With 4 trials and a zero-based index of 3, the
    ''' names are filled. Because + binds tighter than &amp;, a trial group of 1 yields
    ''' "condition2.nrm".
    ''' </summary>
    Protected Overrides Sub PreTrialExport(TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)

        '// Export a normalized data *.nrm file
        ExportScript = GetApplicationFolder() & "ExportNormalizedData.sky"

        Dim iCount As Integer = m_ProcessingControl.GetTrialCountForCondition()
        Dim iCurrentIDX As Integer = m_ProcessingControl.GetCurrentTrialIndex
        If iCount - 1 = iCurrentIDX Then
            ExportMetaDataFile = "condition" & m_ProcessingControl.GetCurrentTrialGroup + 1 & ".nrm"
            ExportExcelFile = m_ReportName
        Else
            ExportMetaDataFile = Nothing
            ExportExcelFile = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Only Next Frame and Previous Frame hotkeys are forwarded; the modifier keys decide which
    ''' task a hotkey maps to.
    ''' </summary>
    Protected Overrides Function DoHandleKey(key As Keys, mods As Keys) As Boolean

        Dim ht As HotKey = g_HotKeysForm.FindHotKeyByKeyCode(key)
        If ht IsNot Nothing Then
            Dim Task As HotKeyTask = ht.GetTask(mods)
            If Task IsNot Nothing AndAlso (Task Is HotKeyTask.NextFrame OrElse Task Is HotKeyTask.PrevFrame) Then
                Return g_HotKeysForm.HandleKey(key, mods, True)
            End If
        End If
        Return False 'don't call me again!

    End Function

    ''' <summary>
    ''' The grid is cleared first so repeated calls do not stack rows. Picker changes also trigger
    ''' this, so a file moved into a condition leaves the grid and comes back when removed.
    ''' </summary>
    Private Sub RefreshCaptureList()
        'Capture List

        'Populate list of capture files
        grdPatientTrials.Rows.Clear()
        Dim sFiles As String() = IO.Directory.GetFiles(CurDir, "*.cap")
        For Each s As String In sFiles
            Dim FileName As String = IO.Path.GetFileName(s)
            ' The grid holds bare file names, so condition membership is tested by name without a
            ' path.
            If cond1.ContainsTrial(FileName) OrElse cond2.ContainsTrial(FileName) OrElse cond3.ContainsTrial(FileName) Then
                'skip items that are in a condition
            Else
                grdPatientTrials.Rows.Add(FileName)
            End If
        Next s
    End Sub

    REM  Coming in, Trial is loaded. Going out, current condition is loaded.
    Public Overrides Sub LoadedCaptureChanged()

        'Is this capture multicam?
        Dim mfest As New CaptureManifest
        mfest.ReadFromDLLPost()
        ' The layout depends on whether the manifest lists any video files. With video, 3D goes in
        ' pane 1, video in pane 3 and graphs in pane 2. Without video, the top/bottom layout from
        ' PrepareUI is used.
        If mfest.NumAviFileNames > 0 Then

            '//3 over markers beside video
            My.Forms.MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SplitTop, Nothing, 0)
            My.Forms.MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
            My.Forms.MainForm.GraphicsControl.BindPane(3, TYPE_AVI, Nothing, "")
            My.Forms.MainForm.GraphicsControl.BindPane(2, TYPE_PRESENTATION_GRAPHS, Nothing, "") 'last pane should always be 8 (plot). Atomic changes are to be avoided (they may cause problems).
        Else
            '//1 over markers
            My.Forms.MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
            My.Forms.MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
            My.Forms.MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        End If

    End Sub

    Public Overrides Function GetApplicationProgramMode() As Integer

        Return POSTPROCESSMODE

    End Function
    ''' <summary>
    ''' Returns 0 when the name is recognised and -1 otherwise, leaving DataValue untouched. Because
    ''' of Option Compare Text, names match regardless of case. Subject values are the raw text box
    ''' contents and are not parsed.
    ''' </summary>
    Protected Overrides Function GetData(DataName As String, ByRef DataValue As Object) As Integer

        Select Case DataName

            Case Is = "SubjectName"
                DataValue = txtSubject.Text
                Return 0
            Case Is = "SubjectGender"
                ' Any state other than Male checked, including neither button checked, is reported
                ' as "Female".
                If rbMale.Checked Then
                    DataValue = "Male"
                Else
                    DataValue = "Female"
                End If
                Return 0
            Case Is = "StudyDate"
                DataValue = txtDate.Text
                Return 0
            Case Is = "SubjectID"
                DataValue = txtPatientNumber.Text
                Return 0
            Case Is = "SubjectAge"
                DataValue = txtAge.Text
                Return 0
            Case Is = "SubjectHeight"
                DataValue = txtHeight.Text
                Return 0
            Case Is = "SubjectWeight"
                DataValue = txtWeight.Text
                Return 0
            Case Is = "Diagnosis"
                DataValue = txtDiagnosis.Text
                Return 0
            Case Is = "Technician"
                DataValue = txtTechnician.Text
                Return 0
            Case Is = "CurrentCondition" '//1-3/NrmTypes in manifest
                ' Converts the zero-based group to a condition number, so group 2 is reported as
                ' 3.
                DataValue = m_ProcessingControl.GetCurrentTrialGroup() + 1
                Return 0
            Case Is = "NumberOfTrialsInCondition"
                DataValue = m_ProcessingControl.GetTrialCountForCondition()
                Return 0
            Case Is = "TrialBeingProcessed"
                ' The reported trial number is one-based, so the last trial of 4 (index 3) is 4.
                DataValue = m_ProcessingControl.GetCurrentTrialIndex() + 1 '// 1 based index
                Return 0
            Case Is = "CurrentConditionNotes"
                DataValue = GetCurrentTrialNotes()
                Return 0
            Case Is = "SubjectLeftFootLength"
                DataValue = txtLeftFootLen.Text
                Return 0
            Case Is = "SubjectRightFootLength"
                DataValue = txtRightFootLen.Text
                Return 0
            Case Else
                Return -1
        End Select

    End Function


    ''' <summary>
    ''' Closes any open capture and hides unrelated UI before setting up panes, graphs and the
    ''' capture list. The subject overview is loaded last, so the form opens filled with the saved
    ''' subject.
    ''' </summary>
    Protected Overrides Function PrepareUI() As Boolean

        HideSmartForms()
        My.Forms.MainForm.mnuCloseCapture_Action()

        '// Ensure the verify UI isn't active.
        HideVerify()

        '// Hide stuff while we're in here
        HideMenus()
        HideControl(My.Forms.MainForm.PPToolStrip)
        HideControl(My.Forms.MainForm.ctlMainMarkerSetSelector)
        g_HotKeysForm.SetActive(False)

        ShowControl(My.Forms.MainForm.btnReturnToCortex)

        '// Disconnect eagles
        If Eagle_HasLanded() <> 0 Then
            My.Forms.MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        '// Setup graphics windows
        My.Forms.MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
        ' Same pane layout as the no-video case in LoadedCaptureChanged.
        My.Forms.MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        My.Forms.MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")

        '// load the gait graphs file
        UserGraphs_Load(GetApplicationFolder() & "Gait.graphs")


        '// (this can be done from the ui - it only needs to be done once)
        g_GraphProperties.m_DescFilename = GetApplicationFolder() & "Gait.graphs"
        g_GraphProperties.RegisterScripts()


        '//Setup capture post processing options for this application.
        DrawRuler_SetDrawEvents(1) 'do display event lines. You can change what events are displayed in the main UI.
        DrawRuler_SetDrawCycles(1)

        REM Capture List
        RefreshCaptureList()


        '// read in the subject overview file
        Dim data As GaitStudyOverview
        data = New GaitStudyOverview
        ' If the file is missing, unreadable or has fewer than nine fields, every field except the
        ' patient name is blanked.
        If ReadStudyOverviewFromFile(GetSubjectInfoFileName(), data) Then
            PushStudyOverviewIntoUI(data)
        Else
            ClearStudyOverviewUI(False)
        End If

        '// Ensure the verify UI isn't active.
        HideVerify()

        Return True

    End Function

    ''' <summary>
    ''' Reads the form without error popups, so a partly filled form is still written to disk on
    ''' exit.
    ''' </summary>
    Protected Overrides Function Cleanup() As Boolean

        '// save the study overview.
        Dim data As GaitStudyOverview = New GaitStudyOverview
        GetStudyOverviewFromUI(data, False)
        WriteStudyOverviewToFile(GetSubjectInfoFileName(), data)

        Return True

    End Function

    Protected Overrides Function GetApplicationName() As String
        If m_GaitType = eGaitType.Walking Then
            Return "Gait"
        Else
            Return "RunTrak"
        End If
    End Function


#End Region

#Region "Gait Events"

    ''' <summary>
    ''' A relative path, so the file lives in the current directory, next to the capture files.
    ''' </summary>
    Protected Function GetSubjectInfoFileName() As String
        Return GetApplicationName() & "_subject.dat"
    End Function

    ''' <summary>
    ''' Rebuilds the list from capture file names, cut before the last underscore, for example
    ''' "walk_a_03.cap" becomes "walk_a". A name whose only underscore is at position 0, or that has
    ''' no underscore, is skipped. String.EndsWith compares case-sensitively, so ".CAP" files are
    ''' not listed.
    ''' </summary>
    Private Sub cbSubject_DropDown(sender As Object, e As EventArgs)

        Dim cb As ComboBox = CType(sender, ComboBox)
        cb.Items.Clear()
        Dim l As List(Of String) = New List(Of String)
        Dim sName As String = CurDir()
        Dim Files As String() = IO.Directory.GetFiles(sName)
        For Each f As String In Files
            If f.EndsWith(".cap") Then
                Dim s As String = IO.Path.GetFileNameWithoutExtension(f)
                Dim i As Integer = s.LastIndexOf("_"c)
                If i > 0 Then
                    Dim Name As String = s.Substring(0, i)
                    ' The side list keeps each base name from being added twice when several
                    ' trials share it.
                    If l.Contains(Name) = False Then
                        l.Add(Name)
                        cb.Items.Add(Name)
                    End If
                End If
            End If
        Next f

    End Sub
    ''' <summary>
    ''' Nothing is saved unless validation passes with popups shown. A failed workbook copy stops
    ''' the method before processing starts.
    ''' </summary>
    Private Sub btnProcess_Click(sender As Object, e As EventArgs) Handles btnProcess.Click

        Dim data As GaitStudyOverview
        data = New GaitStudyOverview
        If GetStudyOverviewFromUI(data, True) Then

            '// save subject overview
            WriteStudyOverviewToFile(GetSubjectInfoFileName(), data)

            '// copy the report file into the current folder.
            Try

                Dim sNrmFileName As String = GetApplicationFolder() & "NRM_GRAPHS.xlsm"
                ' ToShortDateString follows the current culture and may contain slashes. The next
                ' line turns them into dashes so they are not read as folder separators.
                m_ReportName = CurDir() & System.IO.Path.DirectorySeparatorChar & data.PatientName & "_" & data.StudyDate.ToShortDateString() & "_NRM_GRAPHS.xlsm"
                m_ReportName = m_ReportName.Replace("/", "-")
                ' Keeps whatever name the copy routine returns, because that name is later handed
                ' to PreTrialExport.
                m_ReportName = CopyFileWithInputAndChecking(sNrmFileName, m_ReportName)

            Catch ex As Exception

                MsgBox("Error copying report file: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
                Exit Sub

            End Try

            '// Launch the Processing UI
            StartProcessingTrials(GetApplicationFolder() & "Gait_Events.cal")
        End If
    End Sub

    ''' <summary>
    ''' Every field is copied into Study even when invalid, and each problem adds one line to the
    ''' message. Unparseable numbers become 0 and an invalid date becomes Date.MinValue, which
    ''' PushStudyOverviewIntoUI later shows as empty boxes. Numbers here use the current culture,
    ''' unlike the invariant culture used in the file.
    ''' </summary>
    Private Function GetStudyOverviewFromUI(ByRef Study As GaitStudyOverview, bPopupErrors As Boolean) As Boolean

        Dim sErr As String = ""

        '// Name
        If txtSubject.Text.Length = 0 Then
            sErr = sErr + "Enter a valid patient name" & vbCrLf
        End If
        Study.PatientName = txtSubject.Text

        '// Number
        If txtPatientNumber.Text.Length = 0 Then
            sErr = sErr + "Enter a valid patient number" & vbCrLf
        End If
        Study.PatientNumber = txtPatientNumber.Text

        '// Gender
        If rbFemale.Checked = False AndAlso rbMale.Checked = False Then
            sErr = sErr + "Select a gender" & vbCrLf
        End If
        ' Stored as 1 for male and 0 otherwise; the reader and PushStudyOverviewIntoUI use the
        ' same encoding.
        Study.PatientGender = If(rbMale.Checked, 1, 0)

        '// age
        If Int32.TryParse(txtAge.Text, Study.PatientAge) = False Then
            sErr = sErr + "Invalid age entered" & vbCrLf
            Study.PatientAge = 0
        End If

        '// weight
        If Single.TryParse(txtWeight.Text, Study.PatientWeight) = False Then
            sErr = sErr + "Invalid weight entered" & vbCrLf
            Study.PatientWeight = 0.0
        End If

        '// height
        If Single.TryParse(txtHeight.Text, Study.PatientHeight) = False Then
            sErr = sErr + "Invalid height entered" & vbCrLf
            Study.PatientHeight = 0.0
        End If

        '// left foot length
        If Single.TryParse(txtLeftFootLen.Text, Study.PatientLtFootLen) = False Then
            sErr = sErr + "Invalid left foot length entered" & vbCrLf
            Study.PatientLtFootLen = 0.0
        End If

        '// right foot length
        If Single.TryParse(txtRightFootLen.Text, Study.PatientRtFootLen) = False Then
            sErr = sErr + "Invalid right foot length entered" & vbCrLf
            Study.PatientRtFootLen = 0.0
        End If

        '// date
        If Date.TryParse(txtDate.Text, Study.StudyDate) = False Then
            sErr = sErr + "Invalid date entered" & vbCrLf
            Study.StudyDate = Date.MinValue
        End If

        '// Technician
        If txtTechnician.Text.Length = 0 Then
            sErr = sErr + "Enter valid technician information" & vbCrLf
        End If
        Study.Technician = txtTechnician.Text

        '// Diagnosis
        If txtDiagnosis.Text.Length = 0 Then
            sErr = sErr + "Enter valid diagnosis" & vbCrLf
        End If
        Study.Diagnosis = txtDiagnosis.Text

        '// If there are errors.
        If sErr.Length > 0 AndAlso bPopupErrors Then
            MsgBox(sErr, MsgBoxStyle.Critical, Nothing)
        End If

        Return sErr.Length = 0

    End Function

    ''' <summary>
    ''' Zero and Date.MinValue mean "not entered" and produce empty boxes, so a real value of 0 also
    ''' shows blank. A stored gender other than 0 or 1 leaves both radio buttons unchecked.
    ''' </summary>
    Private Sub PushStudyOverviewIntoUI(Study As GaitStudyOverview)

        txtSubject.SetText(Study.PatientName)
        txtPatientNumber.SetText(Study.PatientNumber)
        rbMale.Checked = (Study.PatientGender = 1)
        rbFemale.Checked = (Study.PatientGender = 0)
        If Study.PatientAge = 0 Then
            txtAge.SetText("")
        Else
            txtAge.SetText(CStr(Study.PatientAge))
        End If
        If Study.PatientWeight = 0 Then
            txtWeight.SetText("")
        Else
            txtWeight.SetText(CStr(Study.PatientWeight))
        End If
        If Study.PatientHeight = 0 Then
            txtHeight.SetText("")
        Else
            txtHeight.SetText(CStr(Study.PatientHeight))
        End If
        If Study.PatientLtFootLen = 0 Then
            txtLeftFootLen.SetText("")
        Else
            txtLeftFootLen.SetText(CStr(Study.PatientLtFootLen))
        End If
        If Study.PatientRtFootLen = 0 Then
            txtRightFootLen.SetText("")
        Else
            txtRightFootLen.SetText(CStr(Study.PatientRtFootLen))
        End If
        If Study.StudyDate = DateTime.MinValue Then
            txtDate.SetText("")
        Else
            txtDate.SetText(Study.StudyDate.ToShortDateString)
        End If
        txtTechnician.SetText(Study.Technician)
        txtDiagnosis.SetText(Study.Diagnosis)
    End Sub

    ''' <summary>
    ''' Passing False keeps the patient name, which PrepareUI relies on when no subject file can be
    ''' read.
    ''' </summary>
    Private Sub ClearStudyOverviewUI(bPatientNameToo As Boolean)

        If bPatientNameToo Then txtSubject.SetText("")

        txtPatientNumber.SetText("")
        rbMale.Checked = False
        rbFemale.Checked = False
        txtAge.SetText("")
        txtWeight.SetText("")
        txtHeight.SetText("")
        txtDate.SetText("")
        txtTechnician.SetText("")
        txtLeftFootLen.SetText("")
        txtRightFootLen.SetText("")
        txtDiagnosis.SetText("")
    End Sub

    ''' <summary>
    ''' Writes one line of 11 fields in this order: name, number, gender, age, height, weight, date,
    ''' technician, diagnosis, left foot, right foot. ReadStudyOverviewFromFile expects the same
    ''' indices. Decimals use the invariant culture, so a value like 1.75 never contains a comma
    ''' that would split a field. The date uses the current culture's short form and is left empty
    ''' when unset.
    ''' </summary>
    Private Sub WriteStudyOverviewToFile(FileName As String, Study As GaitStudyOverview)

        '// Construct CSV text
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim sData As String = CsvField(Study.PatientName) & "," & CsvField(Study.PatientNumber) & "," & Study.PatientGender & "," & Study.PatientAge & "," & Study.PatientHeight.ToString(inv) & "," & Study.PatientWeight.ToString(inv) & ","
        If Study.StudyDate <> Date.MinValue Then
            sData = sData & Study.StudyDate.ToShortDateString()
        End If
        sData = sData & "," & CsvField(Study.Technician) & "," & CsvField(Study.Diagnosis) & "," & Study.PatientLtFootLen.ToString(inv) & "," & Study.PatientRtFootLen.ToString(inv)

        Try
            ' Replaces the whole file each time; a write failure only shows a message and the form
            ' stays as it is.
            IO.File.WriteAllText(FileName, sData)
        Catch ex As Exception
            MsgBox("ERROR: Could not write to " & FileName & ". Check that the folder is not read-only.", MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Quotes are added only for a comma or a leading quote, and inner quotes are doubled. For
    ''' example, "Doe, J" is written quoted, a"b stays as is, and a field starting with a quote gets
    ''' its quote doubled inside new quotes. Nothing is returned unchanged.
    ''' </summary>
    Private Function CsvField(s As String) As String
        ' Only a field that would not read back as it is gets quotes.
        If s Is Nothing OrElse (s.IndexOf(","c) < 0 AndAlso Not s.StartsWith("""")) Then Return s
        Return """" & s.Replace("""", """""") & """"
    End Function

    ''' <summary>
    ''' Only the first record is read. At least nine fields are required, and foot lengths at
    ''' indices 9 and 10 are used only when present, so a nine-field line still loads. Any extra
    ''' fields are ignored. TryParse failures leave the field at 0, and any exception returns False.
    ''' </summary>
    Private Function ReadStudyOverviewFromFile(FileName As String, ByRef Study As GaitStudyOverview) As Boolean

        Try
            Dim sData As String = IO.File.ReadAllText(FileName)
            '// Parse the CSV text
            Dim Words As String()
            Using p As New TextFieldParser(New IO.StringReader(sData))
                p.TextFieldType = FieldType.Delimited
                p.SetDelimiters(",")
                ' Lets fields quoted by CsvField come back with the quotes removed and doubled
                ' quotes undone.
                p.HasFieldsEnclosedInQuotes = True
                ' Keeps leading and trailing spaces inside names and notes exactly as written.
                p.TrimWhiteSpace = False
                Words = p.ReadFields()
            End Using
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            ' An empty file makes ReadFields return Nothing, so this line throws and the catch
            ' returns False.
            If Words.Length < 9 Then
                Return False
            End If
            For i As Integer = 0 To Words.Length - 1
                Select Case i
                    Case 0 : Study.PatientName = Words(0)
                    Case 1 : Study.PatientNumber = Words(1)
                    Case 2 : Int32.TryParse(Words(2), Study.PatientGender)
                    Case 3 : Int32.TryParse(Words(3), Study.PatientAge)
                    Case 4 : Single.TryParse(Words(4), Globalization.NumberStyles.Float, inv, Study.PatientHeight)
                    Case 5 : Single.TryParse(Words(5), Globalization.NumberStyles.Float, inv, Study.PatientWeight)
                    ' Parsed with the current culture, matching the ToShortDateString used when
                    ' the file was written.
                    Case 6 : Date.TryParse(Words(6), Study.StudyDate)
                    Case 7 : Study.Technician = Words(7)
                    Case 8 : Study.Diagnosis = Words(8)
                    Case 9 : Single.TryParse(Words(9), Globalization.NumberStyles.Float, inv, Study.PatientLtFootLen)
                    Case 10 : Single.TryParse(Words(10), Globalization.NumberStyles.Float, inv, Study.PatientRtFootLen)

                End Select
            Next i
            Return True

        Catch
        End Try
        Return False

    End Function

    '============================= trial source interface
    Public Function GetTrial() As String Implements ConditionTrialsPicker.TrialSource.GetTrial
        ' Only a single selected row yields a trial; no selection or several rows return Nothing.
        ' Cell 0 holds the file name written by RefreshCaptureList.
        If grdPatientTrials.SelectedRows.Count = 1 Then
            Return grdPatientTrials.SelectedRows.Item(0).Cells(0).Value.ToString()
        Else
            Return Nothing
        End If
    End Function

    Private Sub cond_ListChanged(ByVal Sender As ConditionTrialsPicker) Handles cond1.ListChanged, cond2.ListChanged, cond3.ListChanged
        RefreshCaptureList()
    End Sub

    ''' <summary>
    ''' Group indices 0 to 2 map to the three pickers in order, and any other index returns Nothing.
    ''' Index 1 yields the trials of cond2 in picker order and the name "Condition 2".
    ''' </summary>
    Protected Overrides Function GetTrialGroup(iGroup As Integer, ByRef GroupName As String) As List(Of String)

        Dim ThisCond As ConditionTrialsPicker = Nothing
        If iGroup = 0 Then
            ThisCond = cond1
        ElseIf iGroup = 1 Then
            ThisCond = cond2
        ElseIf iGroup = 2 Then
            ThisCond = cond3
        End If
        If ThisCond Is Nothing Then
            Return Nothing
        End If
        Dim sResult As List(Of String) = New List(Of String)
        Dim iCount As Integer = ThisCond.GetNumberOfTrials
        For iTrial As Integer = 1 To iCount
            sResult.Add(ThisCond.GetTrial(iTrial - 1))
        Next
        GroupName = "Condition " & iGroup + 1
        Return sResult

    End Function

#End Region

End Class
