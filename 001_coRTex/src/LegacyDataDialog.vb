' Loads legacy project (.prj) and tracks (.trb/.trc) files from the current history folder into
' the main form, exports the current data back to those formats, and batch-converts project and
' tracks pairs into setup (.cal) and capture files. The directory-history control supplies the
' folder; its change event and the refresh button rebuild both quick-load lists, and picking an
' entry imports it through MainForm and updates the title bar. For batch work, the chosen project
' and then the chosen tracks files fill a dictionary from full project path to its ImportFiles
' entries. The grid is rebuilt from that dictionary, and BatchImport walks it to save one setup
' per project and one capture per tracks file. The import prefix and the merged-export choice are
' persisted through ReadExtras and WriteExtras. Option Compare Text makes the string comparisons
' here case-insensitive, so ".PRJ" matches ".prj".
Option Compare Text
Imports System.Text
Imports MWUtilities.GlobalScope
Imports System.IO

Partial Class LegacyDataDialog
    Inherits SmartForm

    ''' <summary>
    ''' Sets the localized captions once the designer controls exist; the add and remove batch
    ''' buttons each join two resource strings with a line break to get a two-line caption.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.Resources.strLegacyData
        m_btnRefresh.Text = My.Resources.Resources.strRefresh
        m_lblImport.Text = My.Resources.Resources.strFileImporting
        m_lblExport.Text = My.Resources.Resources.strFileExporting
        m_lblQuickTrx.Text = My.Resources.Resources.strTracksImport
        m_lblQuickPrj.Text = My.Resources.Resources.strProjectImport
        m_tpBatchLoader.Text = My.Resources.Resources.strBatchImporter
        m_tpQuickLoader.Text = My.Resources.Resources.strQuickLoader

        m_btnBatchPrj.Text = My.Resources.Resources.strSelectProjectFile

        m_gbPreview.Text = My.Resources.Resources.strPreview
        m_lblPrjPreview.Text = My.Resources.Resources.strSelectedProjectFile

        m_gridBatchPreview.Columns(0).HeaderText = My.Resources.Resources.strProjectFile
        m_gridBatchPreview.Columns(1).HeaderText = My.Resources.Resources.strTracksFile
        m_gridBatchPreview.Columns(2).HeaderText = My.Resources.Resources.strSetupToGenerate
        m_gridBatchPreview.Columns(3).HeaderText = My.Resources.Resources.strCaptureToGenerate

        m_btnBatchTrx.Text = My.Resources.Resources.strAddTracksFilesToBatchList & vbCrLf
        m_btnBatchTrx.Text &= My.Resources.Resources.strAddTracksFilesToBatchList1
        m_btnBatchTrxRemove.Text = My.Resources.Resources.strRemoveSelectedItemFromBatchList & vbCrLf
        m_btnBatchTrxRemove.Text &= My.Resources.Resources.strRemoveSelectedItemFromBatchList1
        m_btnBatchClear.Text = My.Resources.Resources.strClearBatchList
        m_btnBatchImport.Text = My.Resources.Resources.strGenerateCaptures
        m_cbBactchOverwrite.Text = My.Resources.Resources.strOverwriteExistingFiles
        m_gbBatchLog.Text = My.Resources.Resources.strStatusLog
        m_btnExportPrj.Text = My.Resources.Resources.strExportprj
        m_btnExportTrb.Text = My.Resources.Resources.strExportTrb
        m_btnExportTrc.Text = My.Resources.Resources.strExportTrc

        cbMerged.Text = My.Resources.Resources.strExportMerged
    End Sub

    ''' <summary>
    ''' Called by the SmartForm base on load or pop. It rebuilds the file lists and then reloads the
    ''' directory history.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        RefreshMe()
    End Sub

#Region "History"
    Public Sub LoadDirHistory()
        m_DirHistory.LoadDirHistory()
    End Sub
#End Region

#Region "RefreshLists"
    Public Sub RefreshMe()
        RefreshFileLists()
        LoadDirHistory()
    End Sub

    ''' <summary>
    ''' Both names start as Nothing, which &amp; treats as empty. After only "walk.prj" is picked,
    ''' the title reads "[walk.prj] ".
    ''' </summary>
    Private m_strLastLoaded_PRJ As String
    Private m_strLastLoaded_TRX As String
    Private Sub RefreshTitleBar()
        Me.Text = "[" & m_strLastLoaded_PRJ & "] " & m_strLastLoaded_TRX
        Me.Focus()
    End Sub
    Private Sub RefreshFileLists()
        RefreshPrjFileList()
        RefreshTrxFileList()
    End Sub
    Private Sub RefreshPrjFileList()
        m_lbQuickPrj.Items.Clear()
        ' With no current directory the list is left empty. GetFiles returns only the folder's
        ' top-level files.
        If (m_DirHistory.CurrentDir Is Nothing = False) Then
            Dim di As New DirectoryInfo(m_DirHistory.CurrentDir)
            Dim rgFiles() As FileInfo = di.GetFiles()
            Dim fi As FileInfo
            For Each fi In rgFiles
                If fi.Extension = ".prj" Then
                    m_lbQuickPrj.Items.Add(fi.Name)
                End If
            Next fi
        End If
    End Sub

    Private Sub RefreshTrxFileList()
        m_lbQuickTrx.Items.Clear()
        If (m_DirHistory.CurrentDir Is Nothing = False) Then
            Dim di As New DirectoryInfo(m_DirHistory.CurrentDir)
            Dim rgFiles() As FileInfo = di.GetFiles()
            Dim fi As FileInfo
            For Each fi In rgFiles
                ' Both tracks extensions share the one list, and LoadTrxFile is given whichever
                ' one was picked.
                If fi.Extension = ".trb" OrElse fi.Extension = ".trc" Then
                    m_lbQuickTrx.Items.Add(fi.Name)
                End If
            Next fi
        End If
    End Sub

    Private Sub m_btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnRefresh.Click
        RefreshFileLists()
    End Sub
#End Region

#Region "QuickLoader"
    Private Sub m_lbPrj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_lbQuickPrj.SelectedIndexChanged
        ' Clearing the list during a refresh leaves no selection (-1), so the handler returns
        ' without importing anything.
        If (m_lbQuickPrj.SelectedIndex = -1) Then Return
        LoadPrjFile(m_lbQuickPrj.SelectedIndex)
        ' The name is recorded and shown in the title even when LoadPrjFile caught an error and
        ' reported it.
        m_strLastLoaded_PRJ = m_lbQuickPrj.SelectedItem.ToString()
        RefreshTitleBar()
    End Sub

    Private Sub m_lbTrx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_lbQuickTrx.SelectedIndexChanged
        If (m_lbQuickTrx.SelectedIndex = -1) Then Return
        LoadTrxFile(m_lbQuickTrx.SelectedIndex)
        m_strLastLoaded_TRX = m_lbQuickTrx.SelectedItem.ToString()
        RefreshTitleBar()
    End Sub

    Private Sub m_btnExportPrj_Click(sender As Object, e As EventArgs) Handles m_btnExportPrj.Click
        ExportPrjFile()
    End Sub

    Private Sub m_btnExportTrb_Click(sender As Object, e As EventArgs) Handles m_btnExportTrb.Click
        ExportTrbFile()
    End Sub

    Private Sub m_btnExportTrc_Click(sender As Object, e As EventArgs) Handles m_btnExportTrc.Click
        ExportTrcFile()
    End Sub

    ''' <summary>
    ''' The argument is not used, because the refresh reads m_DirHistory.CurrentDir itself.
    ''' </summary>
    Private Sub m_DirHistory_DirectoryChanged(newDir As String) Handles m_DirHistory.DirectoryChanged
        RefreshFileLists()
    End Sub

#End Region

#Region "BatchLoader"

    Private Sub m_btnBatchPrj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnBatchPrj.Click
        SelectBatchImportPrj()
    End Sub

    Private Sub m_btnBatchTrx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnBatchTrx.Click
        SelectBatchImportTrx()
    End Sub

    Private Sub m_btnBatchImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_btnBatchImport.Click
        BatchImport()
    End Sub

    Private Sub m_btnBatchClear_Click(sender As Object, e As EventArgs) Handles m_btnBatchClear.Click
        ClearBatchList()
    End Sub

    Private Sub m_btnBatchTrxRemove_Click(sender As Object, e As EventArgs) Handles m_btnBatchTrxRemove.Click
        ' Only the first selected row is removed; RemoveBatchItem finds its entry through that
        ' row's Tag.
        If (m_gridBatchPreview.SelectedRows.Count > 0) Then
            RemoveBatchItem(m_gridBatchPreview.SelectedRows(0).Index)
        Else
            MsgBox(My.Resources.Resources.strNoselecteditem, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Changing the prefix changes every setup name, so the grid regenerates all entries.
    ''' </summary>
    Private Sub txtPrefix_InputChanged(sender As LabeledInput) Handles txtPrefix.InputChanged
        RefreshBatchGrid()
    End Sub

    Private Sub LoadPrjFile(ByVal iPrj As Integer)
        Try
            If (iPrj = -1) Then Return

            ' The quick loader passes False and ignores the result, whereas BatchImport passes
            ' True and checks the returned code. Here only exceptions are reported.
            Dim strPrj As String = m_DirHistory.CurrentDir & System.IO.Path.DirectorySeparatorChar & m_lbQuickPrj.Items(iPrj).ToString
            MainForm.ImportProject(strPrj, False)
        Catch ex As Exception
            MsgBox("Error in LoadPrjFile: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub LoadTrxFile(ByVal iTrx As Integer)
        Try
            If (iTrx = -1) Then Return

            Dim strTrx As String = m_DirHistory.CurrentDir & System.IO.Path.DirectorySeparatorChar & m_lbQuickTrx.Items(iTrx).ToString
            ' The quick loader uses (True, False), while BatchImport uses (True, True) and treats
            ' a count of zero or less as failure.
            MainForm.ImportTracksFile(strTrx, True, False)
        Catch ex As Exception
            MsgBox("Error in LoadTrxFile: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' m_strBatchPrj holds the project picked for batching. m_arrBatchTrx holds only the latest
    ''' tracks selection, which AddTracksToBatchList consumes right away.
    ''' </summary>
    Private m_strBatchPrj As String
    Private m_arrBatchTrx() As String
    Private Sub SelectBatchImportPrj()
        ' The dialog opens in the process's current directory with an empty file name. Cancelling
        ' leaves the earlier selection in place.
        PrjOpenFileDialog.InitialDirectory = CurDir()
        PrjOpenFileDialog.FileName = ""
        Dim diaResult As DialogResult
        diaResult = PrjOpenFileDialog.ShowDialog(MainForm)
        If (diaResult <> Windows.Forms.DialogResult.OK) Then Return

        m_strBatchPrj = PrjOpenFileDialog.FileName()
        RefreshPrjPreviewLabel()
    End Sub

    Private Sub SelectBatchImportTrx()
        TrxOpenFileDialog.InitialDirectory = CurDir()
        TrxOpenFileDialog.FileName = ""
        Dim diaResult As DialogResult
        diaResult = TrxOpenFileDialog.ShowDialog(MainForm)
        If (diaResult <> Windows.Forms.DialogResult.OK) Then Return

        ' Each new selection replaces the array, but its entries are added to the batch
        ' dictionary, so batches build up across selections.
        m_arrBatchTrx = TrxOpenFileDialog.FileNames()
        AddTracksToBatchList()
    End Sub

    Private Sub RefreshPrjPreviewLabel()
        ' An empty name, as before any project is chosen, shows 'NONE' and disables the add-tracks
        ' button. That way tracks cannot be added without a project.
        Dim sbName As New StringBuilder(260)
        Filename_GetName(m_strBatchPrj, sbName)
        m_lblPrjPreview.Text = "Selected project file: "
        If (sbName.Length = 0) Then
            m_lblPrjPreview.Text &= "'NONE'"
            m_btnBatchTrx.Enabled = False
        Else
            m_lblPrjPreview.Text &= sbName.ToString()
            m_btnBatchTrx.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' One grid row holds four paths, each made absolute with GetFullPath. Relative and absolute
    ''' forms of the same project therefore become one dictionary key.
    ''' </summary>
    Private Class ImportFiles
        Public m_strPrjFileName As String
        Public m_strTrxFileName As String
        Public m_strCalFileName As String
        Public m_strCapFileName As String

        Public Sub New(ByVal prj As String, ByVal trx As String, ByVal cal As String, ByVal cap As String)
            m_strPrjFileName = Path.GetFullPath(prj)
            m_strTrxFileName = Path.GetFullPath(trx)
            m_strCalFileName = Path.GetFullPath(cal)
            m_strCapFileName = Path.GetFullPath(cap)
        End Sub
    End Class

    ''' <summary>
    ''' The key is the full project path. The Dictionary uses its own case-sensitive comparer, which
    ''' Option Compare Text does not change, so "C:\A.prj" and "c:\a.prj" become separate keys.
    ''' </summary>
    Private m_arrBatchList As New Dictionary(Of String, List(Of ImportFiles))
    Private Sub AddTracksToBatchList()
        If (m_strBatchPrj Is Nothing OrElse m_strBatchPrj.Length = 0) Then
            MsgBox(My.Resources.Resources.strNoprojectfileselected, MsgBoxStyle.OkOnly, Nothing)
            Return
        End If

        ' Adding the same tracks file twice creates two entries, and each gets its own capture
        ' step in BatchImport.
        For Each strTrx As String In m_arrBatchTrx
            Dim newImp As ImportFiles = GenerateImportFiles(m_strBatchPrj, strTrx)
            If (m_arrBatchList.ContainsKey(newImp.m_strPrjFileName) = False) Then
                m_arrBatchList.Add(newImp.m_strPrjFileName, New List(Of ImportFiles))
            End If
            m_arrBatchList(newImp.m_strPrjFileName).Add(newImp)
        Next strTrx

        RefreshBatchGrid()
    End Sub

    Private Function GenerateImportFiles(ByVal strPrj As String, ByVal strTrx As String) As ImportFiles
        ' The capture name is the base that BuildImportedBaseFileName returns for the tracks file,
        ' with "cap" appended directly and no separator added here.
        Dim strBase As String = BuildImportedBaseFileName(strTrx)
        ' The setup name is built from the prefix and the project's base name, in the project's
        ' folder. For example, prefix "Import_" and "C:\data\walk.prj" give
        ' "C:\data\Import_walk.cal".
        Dim strCal As String = Path.Combine(Path.GetDirectoryName(strPrj), ImportPrefix & Path.GetFileNameWithoutExtension(strPrj) & ".cal")
        Dim strCap As String = strBase & "cap"
        Return New ImportFiles(strPrj, strTrx, strCal, strCap)
    End Function

    ''' <summary>
    ''' Each entry is regenerated from its project and tracks paths, so its setup and capture names
    ''' follow the current ImportPrefix. The loop is index-based so that the list element can be
    ''' replaced in place.
    ''' </summary>
    Private Sub RefreshBatchGrid()
        m_gridBatchPreview.Rows.Clear()
        For Each prj As List(Of ImportFiles) In m_arrBatchList.Values
            For iPrj As Integer = 0 To prj.Count() - 1
                Dim TagData As ImportFiles = prj(iPrj)
                Dim newFiles As ImportFiles = GenerateImportFiles(TagData.m_strPrjFileName, TagData.m_strTrxFileName)
                ' make sure the old name gets updated if the 'import' prefix has changed
                prj(iPrj) = newFiles
                Dim iRow As Integer = m_gridBatchPreview.Rows.Add()
                m_gridBatchPreview.Rows(iRow).Cells(0).Value = System.IO.Path.GetFileName(newFiles.m_strPrjFileName)
                m_gridBatchPreview.Rows(iRow).Cells(1).Value = System.IO.Path.GetFileName(newFiles.m_strTrxFileName)
                m_gridBatchPreview.Rows(iRow).Cells(2).Value = System.IO.Path.GetFileName(newFiles.m_strCalFileName)
                m_gridBatchPreview.Rows(iRow).Cells(3).Value = System.IO.Path.GetFileName(newFiles.m_strCapFileName)
                ' A red row means an output file already exists and will be skipped unless
                ' overwrite is checked.
                If (System.IO.File.Exists(newFiles.m_strCapFileName) OrElse System.IO.File.Exists(newFiles.m_strCalFileName)) Then
                    m_gridBatchPreview.Rows(iRow).DefaultCellStyle.ForeColor = System.Drawing.Color.Red
                End If
                ' The Tag holds the same object stored in the list, and RemoveBatchItem relies on
                ' that to remove it by reference.
                m_gridBatchPreview.Rows(iRow).Tag = newFiles
            Next iPrj
        Next prj
    End Sub

    ''' <summary>
    ''' For each project, the steps run in order: skip if the setup exists without overwrite, import
    ''' the project, save the setup, then import each tracks file and save its capture. Any failure
    ''' logs in red and moves on to the next item. An existing capture is skipped without setting
    ''' bError, while an existing setup does set it.
    ''' </summary>
    Private Sub BatchImport()
        Dim bError As Boolean = False
        ClearLog()
        Log("Starting Batch Import", False)
        For Each strPrj As String In m_arrBatchList.Keys
            Dim lstImportFiles As List(Of ImportFiles) = m_arrBatchList.Item(strPrj)
            ' A list emptied by RemoveBatchItem stays in the dictionary and is skipped here.
            If (lstImportFiles.Count <= 0) Then Continue For

            ' The setup name depends only on the project path and prefix, so the first entry's
            ' setup name is the same for every entry in the list.
            Dim strPrjName As String = lstImportFiles.Item(0).m_strPrjFileName
            Dim strCalName As String = lstImportFiles.Item(0).m_strCalFileName

            Log("", False)
            Log("Generating " & strCalName, False)
            If (System.IO.File.Exists(strCalName) AndAlso m_cbBactchOverwrite.Checked = False) Then
                Log("  This Setup already exists. Skipping it and all associated tracks files.", True)
                bError = True
                Continue For
            End If

            Log("Importing " & strPrjName, False)
            ' A nonzero return from the project import is treated as failure, and so is a nonzero
            ' return from either save below.
            Dim iRet As Integer = MainForm.ImportProject(strPrjName, True)
            If (iRet <> 0) Then
                Log("  Error importing project file. Skipping it and all associated tracks files.", True)
                bError = True
                Continue For
            End If

            Log("Saving " & strCalName, False)
            ' Each capture is saved after the project import and setup save, so it is produced in
            ' the context of that project.
            Dim iRetSetupSave As Integer = Orion_SaveSetup(strCalName, 0)
            If (iRetSetupSave <> 0) Then
                Log("  Error generating setup file. Skipping it and all associated tracks files.", True)
                bError = True
                Continue For
            End If

            For Each impFile As ImportFiles In lstImportFiles
                Log("", False)
                Log("    Generating " & impFile.m_strCapFileName, False)
                If (System.IO.File.Exists(impFile.m_strCapFileName) AndAlso m_cbBactchOverwrite.Checked = False) Then
                    Log("      This capture already exists. Skipping it.", True)
                    Continue For
                End If

                Log("    Importing " & impFile.m_strTrxFileName, False)
                ' The return value is the number of tracks imported, so zero or a negative value
                ' counts as failure.
                Dim iImportedTracks As Integer = MainForm.ImportTracksFile(impFile.m_strTrxFileName, True, True)
                If (iImportedTracks <= 0) Then
                    Log("      Error importing tracks file. Skipping capture.", True)
                    bError = True
                    Continue For
                End If

                Log("    Saving " & impFile.m_strCapFileName, False)
                Dim iRetCapSave As Integer = Orion_Post_SaveCaptureAs(impFile.m_strCapFileName)
                If (iRetCapSave <> 0) Then
                    Log("      Error generating capture", True)
                    bError = True
                    Continue For
                End If

            Next impFile

        Next strPrj

        'Clear the import cache (don't let incorrect project get imported on de-merge)
        g_ImportedLegacyPrjFileName = ""
        g_ImportedLegacyTrxFileName = ""

        Log("", False)
        Log("Done with Batch Import. The last successfully generated capture will be loaded.", False)

        ' Notifies listeners that the loaded capture changed, since the batch leaves the last
        ' successful capture loaded.
        coRTex.Events.RaiseOnCaptureChanged()

        If (bError) Then
            Log("Some errors were encountered. The status log may contain additional information", True)
        End If
        ' The grid is redrawn so that newly written setups and captures show in red.
        RefreshBatchGrid()
    End Sub
    ''' <summary>
    ''' Removes every project and its entries.
    ''' </summary>
    Private Sub ClearBatchList()
        m_arrBatchList.Clear()
        RefreshBatchGrid()
    End Sub
    ''' <summary>
    ''' The entry is found through the first selected row's Tag, not through iItem.
    ''' </summary>
    Public Sub RemoveBatchItem(ByVal iItem As Integer)
        Dim impFile As ImportFiles = CType(m_gridBatchPreview.SelectedRows(0).Tag, ImportFiles)

        m_arrBatchList.Item(impFile.m_strPrjFileName).Remove(impFile)
        RefreshBatchGrid()
    End Sub

    ''' <summary>
    ''' The prefix lives in the text input, and GenerateImportFiles reads it each time names are
    ''' built.
    ''' </summary>
    Public Property ImportPrefix() As String
        Get
            Return txtPrefix.Input
        End Get
        Set(ByVal Value As String)
            txtPrefix.Input = Value
        End Set
    End Property

#End Region

#Region "Export"
    ''' <summary>
    ''' The export uses the merged flag, then the lists are refreshed so the new file can appear.
    ''' Exceptions are shown in a message box.
    ''' </summary>
    Private Sub ExportPrjFile()
        Try
            MainForm.ExportPrj(cbMerged.Checked)
            RefreshFileLists()
        Catch ex As Exception
            MsgBox("Error in ExportPrjFile: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as ExportPrjFile, but for the .trb format.
    ''' </summary>
    Private Sub ExportTrbFile()
        Try
            MainForm.ExportTrb(cbMerged.Checked)
            RefreshFileLists()
        Catch ex As Exception
            MsgBox("Error in ExportTrbFile: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as ExportPrjFile, but for the .trc format.
    ''' </summary>
    Private Sub ExportTrcFile()
        Try
            MainForm.ExportTrc(cbMerged.Checked)
            RefreshFileLists()
        Catch ex As Exception
            MsgBox("Error in ExportTrcFile: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub
#End Region

#Region "Logger"

    Private Sub ClearLog()
        m_rtfBatchLog.Clear()
    End Sub

    ''' <summary>
    ''' The length before appending marks where the message starts, so only the message text, not
    ''' the line break, is colored red. Refresh repaints the form so the log updates during the long
    ''' synchronous batch loop.
    ''' </summary>
    Private Sub Log(ByVal strMsg As String, Optional ByVal bError As Boolean = False)
        Dim iLog As Integer = m_rtfBatchLog.TextLength()
        m_rtfBatchLog.AppendText(strMsg & vbCrLf)
        If (bError) Then
            m_rtfBatchLog.SelectionStart = iLog
            m_rtfBatchLog.SelectionLength = strMsg.Length
            m_rtfBatchLog.SelectionColor = Drawing.Color.Red
        End If
        Me.Refresh()
    End Sub

#End Region

    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' A missing value gives "Import_". The "<NONE>" marker restores a prefix the user
        ' deliberately left empty, instead of replacing it with the default.
        Dim strImportPrefix As String = reader.ReadValue("ImportPrefix", "Import_")
        If strImportPrefix = "<NONE>" Then strImportPrefix = ""
        Me.ImportPrefix = strImportPrefix
        cbMerged.Checked = reader.ReadValue("ExportMerged", False)
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        ' An empty prefix is written as "<NONE>". For example, a blank prefix saves "<NONE>" and
        ' reads back as "", not "Import_".
        If StrLen(Me.ImportPrefix) = 0 Then
            writer.WriteValue("ImportPrefix", "<NONE>")
        Else
            writer.WriteValue("ImportPrefix", Me.ImportPrefix)
        End If
        writer.WriteValue("ExportMerged", cbMerged.Checked)
    End Sub


End Class
