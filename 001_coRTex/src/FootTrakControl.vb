Option Compare Text

Imports System.IO
Imports System.Collections.Generic

Friend Class FootTrakControl
    Inherits ApplicationControlVerifyEvents


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Protected Overrides Sub PreTrialExport(ByVal TrialName As String, ByRef ExportScript As String, ByRef ExportMetaDataFile As String, ByRef ExportExcelFile As String)
        ' The folder is joined by plain concatenation, so it has to end with a path separator.
        ExportScript = ApplicationControl.GetApplicationFolder + "ExportFootTrak.sky"
        ' The file names are derived from the trial name. For example, "Walk01.cap" gives
        ' "Walk01.xls" and "Walk01_REPORT.xlsx".
        ExportMetaDataFile = Path.GetFileNameWithoutExtension(TrialName) + ".xls"
        ExportExcelFile = Path.GetFileNameWithoutExtension(TrialName) + "_REPORT.xlsx"
        'Make a copy of the report file here .. We check if the file exists already and append
        'an increasing number
        Dim strInputFile As String = ApplicationControl.GetApplicationFolder() + "FootTrak_Report.xlsx"
        ' This replaces the name set above with whatever name the copy actually received.
        ExportExcelFile = ApplicationControl.CopyFileWithInputAndChecking(strInputFile, ExportExcelFile)



    End Sub
    Public Overrides Sub LoadedCaptureChanged()

    End Sub

    Public Overrides Sub SelectedMarkerSetChanged()
        'nothing to do here yet
    End Sub

    ''' <summary>
    ''' GetApplicationProgramMode
    ''' </summary>
    ''' <returns>Integer representing this app</returns>
    Public Overrides Function GetApplicationProgramMode() As Integer
        Return POSTPROCESSMODE
    End Function

    ''' <summary>
    ''' GetApplicationName
    ''' </summary>
    ''' <returns>string with name of the app</returns>
    Protected Overrides Function GetApplicationName() As String
        Return "FootTrak"
    End Function


    ''' <summary>
    ''' Name of the file where the subject/study overview data is saved (in comma separated form)
    ''' </summary>
    Protected Function GetSubjectInfoFileName() As String
        Return GetApplicationName() + "_subject.dat"
    End Function

    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        ' Option Compare Text makes these name matches case-insensitive. Return 0 means DataValue
        ' was set.
        Select Case DataName
            Case "SubjectName" : DataValue = txtName.Text : Return 0
            Case "StudyDate" : DataValue = txtDate.Text : Return 0
            Case "SubjectID" : DataValue = txtID.Text : Return 0
            Case "SubjectDOB" : DataValue = txtDOB.Text : Return 0
            Case "SubjectHeight" : DataValue = txtHeight.Text : Return 0
            Case "SubjectWeight" : DataValue = txtWeight.Text : Return 0
            Case "Notes" : DataValue = txtNotes.Text : Return 0
            Case Else
                Return -1 'Could not interpret DataName
        End Select
    End Function
    Protected Overrides Function PrepareUI() As Boolean

        'Hide all popup windows
        ApplicationControl.HideSmartForms()
        MainForm.mnuCloseCapture_Action()

        HideVerify()
        ApplicationControl.HideMenus()
        ApplicationControl.HideControl(MainForm.PPToolStrip)
        ApplicationControl.HideControl(MainForm.ctlMainMarkerSetSelector)
        g_HotKeysForm.SetActive(False)
        ApplicationControl.ShowControl(MainForm.btnReturnToCortex)

        If Eagle_HasLanded() Then
            MainForm.ctlLiveModeDashBoard.Disconnect()
        End If

        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, TYPE_PRESENTATION_GRAPHS, Nothing, "")
        UserGraphs_Load(ApplicationControl.GetApplicationFolder + "FootTrak.graphs")
        g_GraphProperties.m_DescFilename = ApplicationControl.GetApplicationFolder + "FootTrak.graphs"
        g_GraphProperties.RegisterScripts()

        DrawRuler_SetDrawEvents(1)
        DrawRuler_SetDrawCycles(1)

        RefreshCaptureList()
        ' A missing, unreadable or malformed file clears every field except the name, so a name
        ' typed before activation is kept.
        If Not ReadStudyOverviewFromFileIntoUI(GetSubjectInfoFileName) Then
            ClearStudyOverviewUI(False)
        End If

        Return True
    End Function

    Protected Overrides Function Cleanup() As Boolean
        'NOTE: This function is called from the base after capture is closed
        'users may return to FootTrak enabled later after opening a capture..
        'data will be restored from this file when this control becomes visible again.

        WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName, False)

        Return True
    End Function


    ''' <summary>
    ''' Clears the current list of captures in the directory
    ''' and re adds them - used to update list on activate or
    ''' by the refresh button
    ''' </summary>
    Private Sub RefreshCaptureList()
        gridCaptures.Rows.Clear()
        Dim sCaptures As String()

        ' This searches the process's current directory, not the application folder.
        sCaptures = Directory.GetFiles(CurDir(), "*.cap")

        For Each s As String In sCaptures
            Dim i As Integer = Me.gridCaptures.Rows.Add(Path.GetFileName(s))
            ' Cell 1 is the colProcess checkbox. Setting it to False here means CBool in
            ' GetTrialGroup never sees an empty value.
            Me.gridCaptures.Rows(i).Cells.Item(1).Value = False
        Next
    End Sub

    ''' <summary>
    ''' clears the study info UI
    ''' </summary>
    ''' <param name="bPatientNameToo">If true, the subject name is cleared as well</param>
    Private Sub ClearStudyOverviewUI(ByVal bPatientNameToo As Boolean)

        If bPatientNameToo Then
            'used when changing captures to clear the data before reading into UI
            'we dont want to erase name on activate since a user may have entered it manually
            txtName.SetText("")
        End If
        txtDate.SetText("")
        txtID.SetText("")
        txtDOB.SetText("")
        txtNotes.SetText("")
        txtHeight.SetText("")
        txtWeight.SetText("")


    End Sub

    ''' <summary>
    ''' Currently transfers all data from the subject info controls
    ''' to a comma separated file that can be read later
    ''' </summary>
    ''' <param name="FileName">File to write</param>
    ''' <param name="bPopupErrors">If false, error messages will not be shown to the user</param>
    ''' <returns>True if the function is successful</returns>
    Private Function WriteStudyOverviewFromUIToFile(ByVal FileName As String, ByVal bPopupErrors As Boolean) As Boolean

        Dim errMsg As String = ""
        If txtName.Text.Length = 0 Then errMsg &= "Enter a valid subject name" & vbNewLine

        Dim dDate As DateTime = Nothing
        If Not DateTime.TryParse(txtDate.Text, dDate) Then errMsg &= "Invalid date entered" & vbNewLine
        If txtID.Text.Length = 0 Then errMsg &= "Enter valid subject ID" & vbNewLine
        Dim dDOB As DateTime = Nothing
        If Not DateTime.TryParse(txtDOB.Text, dDOB) Then errMsg &= "Invalid DOB entered" & vbNewLine
        Dim dHeight As Double = 0

        If Not Double.TryParse(txtHeight.Text, dHeight) Then errMsg &= "Invalid subject height entered" & vbNewLine
        Dim dWeight As Double = 0
        If Not Double.TryParse(txtWeight.Text, dWeight) Then errMsg &= "Invalid subject weight entered" & vbNewLine

        ' Errors only block the save when bPopupErrors is True. Cleanup passes False, so
        ' incomplete or invalid entries are still written to the file.
        If errMsg.Length > 0 AndAlso bPopupErrors Then
            MsgBox(errMsg, MsgBoxStyle.Critical, Nothing)
            Return False
        End If

        ' Fields are joined with bare commas. Commas in the name and ID are written as semicolons;
        ' the notes are last, so the reader keeps any commas in them. Height and weight are
        ' written as typed, not as the parsed numbers.
        Dim outString As String = txtName.Text.Replace(",", ";") + "," + txtID.Text.Replace(",", ";") + "," + txtHeight.Text + "," + txtWeight.Text + ","
        ' A failed TryParse leaves the DateTime at its default value, which equals Nothing here.
        ' The date field is then left empty but its comma is still written.
        If dDOB <> Nothing Then
            outString &= dDOB.ToShortDateString()
        End If
        outString &= ","
        If dDate <> Nothing Then
            outString &= dDate.ToShortDateString()
        End If

        outString = outString + "," + txtNotes.Text

        Try
            File.WriteAllText(FileName, outString)
        Catch ex As Exception
            MsgBox("ERROR: Could not write to " + FileName + ". Check that the folder is not read-only.", MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads subject info from a file (saved by the write method) into the UI controls
    ''' </summary>
    ''' <param name="FileName">File to read</param>
    ''' <returns>True if the data was read into the UI</returns>
    Private Function ReadStudyOverviewFromFileIntoUI(ByVal FileName As String) As Boolean

        Try
            Dim strInData As String = File.ReadAllText(FileName)
            Dim ary As String() = strInData.Split(New Char() {","c}, 7)

            ' The file must hold exactly 7 fields. Any other count leaves the controls untouched
            ' and returns False.
            If ary.Length = 7 Then

                txtName.SetText(ary(0))
                txtID.SetText(ary(1))
                Dim dValue As Double
                ' If the value does not parse, dValue stays 0 and the box shows "0". A parsed value
                ' is shown in Double.ToString form, so "72.50" comes back as "72.5".
                Double.TryParse(ary(2), dValue)
                txtHeight.SetText(dValue.ToString())
                Double.TryParse(ary(3), dValue)
                txtWeight.SetText(dValue.ToString())

                txtDOB.SetText(ary(4))
                txtDate.SetText(ary(5))
                txtNotes.SetText(ary(6))

                Return True

            End If
        Catch

        End Try

        Return False

    End Function

    Private Sub btnProcess_Click(sender As Object, e As System.EventArgs) Handles btnProcess.Click

        ' Processing only starts once validation passed and the subject file was written.
        If WriteStudyOverviewFromUIToFile(GetSubjectInfoFileName, True) Then
            StartProcessingTrials(Nothing)
        End If

    End Sub

    Protected Overrides Function GetTrialGroup(ByVal iGroup As Integer, ByRef GroupName As String) As List(Of String)
        ' Only group 0 exists. Any other index returns Nothing.
        If iGroup <> 0 Then Return Nothing
        Dim sTrialsList As New List(Of String)
        Dim Row As DataGridViewRow

        For Each Row In gridCaptures.Rows
            ' Cell 0 holds the file name only, not the full path. The indexes depend on the
            ' designer column order.
            If CBool(Row.Cells(1).Value) Then
                sTrialsList.Add(Row.Cells(0).Value.ToString)
            End If
        Next

        ' Group 0 is named "Condition 1".
        GroupName = "Condition " & CStr(iGroup + 1)
        Return sTrialsList
    End Function
End Class
