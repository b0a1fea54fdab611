' Provides a browser for files on disk: a folder tree on one side and, on the other, a grid of
' that folder's files filtered by extension check boxes, where clicking a row loads the file
' according to its extension. Each row's Tag holds the file's FileInfo, which the click, sort,
' highlight and status code all read back. Refreshing is deferred while the form is hidden.
' m_bNeedsRefresh records the pending work and VisibleChanged performs it. Closing by the user
' only hides the form, and the filter choices and splitter position are saved and restored through
' WriteExtras and ReadExtras.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Class frmQuickFiles1
    ''' <summary>
    ''' Starts True so that the first time the form becomes visible, VisibleChanged runs RefreshMe.
    ''' </summary>
    Dim m_bNeedsRefresh As Boolean = True
    Dim testTime As New DateTime(1, 1, 1, 0, 0, 0)
    Dim sFileName As String
    Dim rootPath As String

    ''' <summary>
    ''' Has no field of its own; the value lives in the AutoShow_CB check box.
    ''' </summary>
    Public Property AutoShow() As Boolean
        Get
            Return AutoShow_CB.Checked
        End Get
        Set(value As Boolean)
            AutoShow_CB.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Columns are not generated automatically, so the grid shows only the designer's columns plus
    ''' the capture status column added here. Its index is kept in m_iStatusColumn, which the click,
    ''' double-click and refresh code compare against.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        FileList.AutoGenerateColumns = False

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.RunStateChangedSubscribe(AddressOf RefreshEnabledFlags)
        coRTex.Events.ProgramModeChangedSubscribe(AddressOf RefreshEnabledFlags)
        coRTex.Events.CaptureChangedSubscribe(AddressOf CaptureChangedHandler)
        Dim statusColumn As New CaptureStatusColumn
        statusColumn.HeaderText = "Capture Status (Double-click to edit)"
        statusColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        statusColumn.MinimumWidth = 220
        m_iStatusColumn = FileList.Columns.Add(statusColumn)
    End Sub

    ''' <summary>
    ''' A double-click on a status cell toggles its editor: the first double-click opens it and
    ''' enlarges the row, and the next one closes it.
    ''' </summary>
    Private Sub FileList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles FileList.CellDoubleClick
        ' A row index of -1 is the header row.
        If e.RowIndex = -1 Then Exit Sub

        If e.ColumnIndex = m_iStatusColumn Then
            ' Mono begins the edit on the second press of the double-click, on the cell already
            ' current, at the row's height; only an editor grown by an earlier double-click is closed.
            If FileList.IsCurrentCellInEditMode AndAlso FileList.Rows(e.RowIndex).Height <> FileList.RowTemplate.Height Then
                FileList.EndEdit()
            Else
                ' If no edit actually began, EditingControl is Nothing and the row keeps its
                ' height.
                FileList.BeginEdit(False)
                If FileList.EditingControl IsNot Nothing Then
                    ' The row and the editor grow to the editor's height while editing.
                    ' FileList_CellEndEdit restores the template height.
                    FileList.Rows(e.RowIndex).Height = CType(FileList.EditingControl, CaptureStatusEditor).GetMyHeight
                    FileList.EditingControl.Height = FileList.Rows(e.RowIndex).Height
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs however the edit ends, so the row height is restored even when the editor closes
    ''' without a second double-click.
    ''' </summary>
    Private Sub FileList_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles FileList.CellEndEdit
        FileList.Rows(e.RowIndex).Height = FileList.RowTemplate.Height
    End Sub

    ''' <summary>
    ''' Reselects the row of the current capture whenever the capture changes.
    ''' </summary>
    Private Sub CaptureChangedHandler()
        FileList_HighlightCurrentCapture()
    End Sub

    ''' <summary>
    ''' The argument is not used; it only matches the subscription's signature. The grid is locked
    ''' only while in live mode and not stopped.
    ''' </summary>
    Private Sub RefreshEnabledFlags(ByVal iDummy As Integer)
        If g_ProgramMode = LIVEMODE And g_iRunningState <> STATE_STOPPED Then
            FileList.Enabled = False
        Else
            FileList.Enabled = True
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuExit_Click(sender, e)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub


    ''' <summary>
    ''' A user close cancels and hides the form after recording the current directory in the
    ''' history. Other close reasons let the form close.
    ''' </summary>
    Private Sub frmQuickFiles1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            MainForm.UpdateDirectoryHistory(CurDir(), False, True)
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmQuickFiles1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The array order Cap, Mars, Cal, All sets priority in UpdateMultiFilter. The array must
        ' exist before any filter click or RefreshFileList uses it.
        filterCBs = New CheckBox() {CheckBoxCap, CheckBoxMars, CheckBoxCal, CheckBoxAll}
        UpdateMultiFilter()
        FileList.GridColor = Color.White
        FileList.BorderStyle = BorderStyle.None
        FileList.CellBorderStyle = DataGridViewCellBorderStyle.None
    End Sub

    Private Sub FileList_CellClick(DataGridView As Object, e As DataGridViewCellEventArgs) Handles FileList.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Each row's Tag was set to its FileInfo in RefreshFileList.
        Dim info As FileInfo = TryCast(FileList.Rows(e.RowIndex).Tag, FileInfo)
        ' Option Compare Text makes these cases ignore case, so ".CAP" matches ".cap".
        Select Case info.Extension
            Case ".cap"
                ' A click on the status cell of a capture row does not load the capture, leaving
                ' that cell free for editing.
                If e.ColumnIndex <> m_iStatusColumn Then
                    If g_ProgramMode = LIVEMODE Then
                        ' In live mode the save prompt concerns marker sets, otherwise the current
                        ' capture; the load goes ahead only when the prompt returns OK.
                        Dim qRes = (QuerySaveLiveModeMarkerSets(True))
                        If qRes = DialogResult.OK Then
                            MainForm.LoadCaptureLive(info.FullName, True, False)
                        End If
                    Else
                        Dim qRes = MainForm.QuerySaveCurrentCapture()
                        If qRes = DialogResult.OK Then
                            MainForm.LoadCapture(info.FullName, True, False, False)
                        End If
                    End If
                End If
            Case ".mars", ".prop"
                AddMarkerSet(info.FullName)
            Case ".cal"
                MainForm.LoadSetup(info.FullName, False)
            Case ".prj"
                MsgBox("Please use ""Load Legacy..."" to load PRJ files", MsgBoxStyle.OkOnly, Nothing)
            Case ".trb"
                MsgBox("Please use ""Load Legacy..."" to load TRB files", MsgBoxStyle.OkOnly, Nothing)
            Case ".trc"
                MsgBox("Please use ""Load Legacy..."" to load TRC files", MsgBoxStyle.OkOnly, Nothing)
            Case Else
                MsgBox("Unable to load " & info.Extension & " files here", MsgBoxStyle.OkOnly, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' When multi-filter is off, the boxes act like radio buttons: only the clicked box ends up
    ''' checked, even if the click had just cleared it. For example, clicking Mars while Cap is
    ''' checked leaves only Mars.
    ''' </summary>
    Private Sub CheckBoxFilters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxCap.Click, CheckBoxMars.Click, CheckBoxAll.Click, CheckBoxCal.Click
        If Not MultiFilterCheckBox.Checked Then
            For Each filterCB In filterCBs
                filterCB.Checked = (sender Is filterCB)
            Next
        End If
        RefreshFileList()
    End Sub

    ''' <summary>
    ''' Returns Nothing to mean "no filter", and All takes precedence over the other boxes. If no
    ''' box is checked, the list is empty and every file is rejected.
    ''' </summary>
    Private Function BuildAcceptedExtensionList() As List(Of String)
        If CheckBoxAll.Checked Then
            Return Nothing
        End If
        Dim ret As New List(Of String)
        If CheckBoxCap.Checked Then
            ret.Add(".cap")
        End If
        If CheckBoxMars.Checked Then
            ret.Add(".mars")
            ret.Add(".prop")
        End If
        If CheckBoxCal.Checked Then
            ret.Add(".cal")
        End If
        Return ret
    End Function


    Private Sub LoadDirectory(ByVal strDir As String)
        ' An empty path keeps the tree's current selection; the status bar shows whichever folder
        ' ends up selected.
        If StrLen(strDir) > 0 Then
            DirTree.SelectedDirectory = New DirectoryInfo(strDir)
        End If
        sbr1.Text = DirTree.SelectedDirectory.FullName & "     Current folder"
    End Sub

    ''' <summary>
    ''' Skips the refresh when the tree already shows the current directory.
    ''' </summary>
    Public Sub DirectoryChanged()
        If DirTree.SelectedDirectory IsNot Nothing Then
            If DirTree.SelectedDirectory.ToString = CurDir() Then
                Return
            End If
        End If
        RefreshMe()
    End Sub
    Public Sub LoadDirHistory()
        ComboBoxHistory.LoadDirHistory()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        DirTree.RefreshMe()
        sbr1.Text = CurDir() & "     Refresh current folder"
        RefreshFileList()
    End Sub

    Private Sub cmdExplore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExplore.Click
        Try
            Dim di As DirectoryInfo = DirTree.SelectedDirectory
            ' With no folder selected, nothing happens.
            If di Is Nothing Then
            Else
                sbr1.Text = di.FullName & "     run Windows Explorer"
                Process.Start("explorer.exe", di.FullName)
            End If
        Catch ex As Exception
            MessageBox.Show("Unable to start Windows Explorer process")
        End Try
    End Sub

    Public Sub RefreshMe()
        If Me.Visible Then
            ' Uses the first entry of DirHistory, falling back to CurDir when that entry is
            ' Nothing or empty.
            Dim sDir As String = DirHistory(0)
            If sDir Is Nothing OrElse sDir.Length < 1 Then
                sDir = CurDir()
            End If

            frmQuickFiles.LoadDirectory(sDir)
            frmQuickFiles.LoadDirHistory()
            DirTree.RefreshMe()
            RefreshFileList()
            ' While hidden, the work is only flagged; VisibleChanged repeats it when the form is
            ' shown.
            m_bNeedsRefresh = False
        Else
            m_bNeedsRefresh = True
        End If
    End Sub

    ''' <summary>
    ''' Holds the splitter position while the form is hidden or minimized. A value of -1 means no
    ''' position is waiting to be applied.
    ''' </summary>
    Private m_CachedSplitterDistance As Integer
    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        ' The live splitter value is written only when the form is shown and not minimized;
        ' otherwise the cached value is written.
        If Me.Visible AndAlso Me.WindowState <> FormWindowState.Minimized Then
            writer.WriteValue("SplitDistance", SplitContainer1.SplitterDistance)
        Else
            writer.WriteValue("SplitDistance", m_CachedSplitterDistance)
        End If
        writer.WriteValue("AllowMultiFilter", MultiFilterCheckBox.Checked)
        writer.WriteValue("CapFilter", CheckBoxCap.Checked)
        writer.WriteValue("MarsFilter", CheckBoxMars.Checked)
        writer.WriteValue("CalFilter", CheckBoxCal.Checked)
        writer.WriteValue("AllFilter", CheckBoxAll.Checked)
    End Sub
    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' The default is half the container width, rounded by CInt: a width of 601 gives 300.5,
        ' which rounds to the even number 300.
        m_CachedSplitterDistance = reader.ReadValue("SplitDistance", CInt(SplitContainer1.Width / 2))
        CheckBoxCap.Checked = reader.ReadValue("CapFilter", True)
        CheckBoxMars.Checked = reader.ReadValue("MarsFilter", True)
        CheckBoxCal.Checked = reader.ReadValue("CalFilter", False)
        CheckBoxAll.Checked = reader.ReadValue("AllFilter", False)
        ' Setting Checked in code does not raise Click, so the single-filter rule is not enforced
        ' here; UpdateMultiFilter in Load applies it.
        MultiFilterCheckBox.Checked = reader.ReadValue("AllowMultiFilter", False)
    End Sub

    Private Sub frmQuickFiles1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' RefreshMe itself checks Visible, so on hiding it just sets the flag again.
        If m_bNeedsRefresh Then
            RefreshMe()
        End If
        ' On showing, any cached splitter position is applied once and then cleared. On hiding,
        ' the current position is cached.
        If Me.Visible AndAlso m_CachedSplitterDistance <> -1 Then
            SplitContainer1.SplitterDistance = m_CachedSplitterDistance
            m_CachedSplitterDistance = -1
        ElseIf Not Me.Visible Then
            m_CachedSplitterDistance = SplitContainer1.SplitterDistance
        End If
    End Sub

    Private Sub MultiFilterCheckBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MultiFilterCheckBox.Click
        UpdateMultiFilter()
    End Sub

    Dim filterCBs As CheckBox()
    ''' <summary>
    ''' With multi-filter off, only the first checked box in filterCBs order stays checked. For
    ''' example, Cap off, Mars on and Cal on leaves only Mars. Turning multi-filter on changes
    ''' nothing here.
    ''' </summary>
    Private Sub UpdateMultiFilter()
        If Not MultiFilterCheckBox.Checked Then
            Dim atLeastOneChecked As Boolean = False
            For Each filterCB As CheckBox In filterCBs
                filterCB.Checked = filterCB.Checked And Not atLeastOneChecked 'if atLeastOneChecked is false
                If filterCB.Checked Then atLeastOneChecked = True
            Next
        End If
    End Sub

    Private Sub Me_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The splitter is cached only when the form is visible and minimized, or when its width or
        ' height is zero.
        If (Not Me.Visible OrElse Me.WindowState <> FormWindowState.Minimized) AndAlso Me.Width <> 0 AndAlso Me.Height <> 0 Then
            'Not minimized: the splitter distance is not cached here
        Else
            m_CachedSplitterDistance = SplitContainer1.SplitterDistance
        End If
    End Sub

#Region "Save stuff"
    Private Sub btnSaveCapture_Click(sender As Object, e As EventArgs) Handles btnSaveCapture.Click
        MainForm.mnuSaveCapture_Action()
    End Sub

    Private Sub btnSaveSetup_Click(sender As Object, e As EventArgs) Handles btnSaveSetup.Click
        MainForm.SaveSetup()
    End Sub

    Private Sub btnSaveMarkerSet_Click(sender As Object, e As EventArgs) Handles btnSaveMarkerSet.Click
        SaveMainMarkerSet()
    End Sub
#End Region

    Private Sub DirTree_SelectedDirectoryChanged(ByVal dInfo As System.IO.DirectoryInfo) Handles DirTree.SelectedDirectoryChanged
        RefreshFileList()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch for the tree's selected folder. Each row is given its
    ''' FileInfo Tag and status image, then the rows are sorted by name and the current capture is
    ''' highlighted.
    ''' </summary>
    Private Sub RefreshFileList()
        FileList.Rows.Clear()
        Dim currentDirectory As DirectoryInfo = DirTree.SelectedDirectory
        If currentDirectory IsNot Nothing Then
            Dim acceptableExtensions As List(Of String) = BuildAcceptedExtensionList()
            Try

                ' GetFiles is called once, before the loop, so an access-denied folder throws
                ' before any row is added and the list stays empty.
                For Each file As FileInfo In currentDirectory.GetFiles()
                    ' List.Contains uses the string's own equality, which is case-sensitive.
                    ' Option Compare Text does not apply to it, unlike the Select Case in
                    ' FileList_CellClick, so the extension is put in lower case first.
                    If acceptableExtensions Is Nothing OrElse acceptableExtensions.Contains(file.Extension.ToLowerInvariant()) Then
                        Dim sName As String = file.Name
                        Dim sExt As String = file.Extension
                        ' ".cap" becomes "CAP"; a file with no extension shows an empty type.
                        If StrLen(sExt) > 0 Then
                            sExt = sExt.Substring(1).ToUpper()
                        End If
                        ' For example "1024 Bytes"; FileList_SortCompare reads the leading number
                        ' back with Val.
                        Dim sSize As String = file.Length & " Bytes"
                        ' Written in the current culture's format, which Date.Parse in
                        ' FileList_SortCompare reads back.
                        Dim sModified As String = file.LastWriteTime.ToString
                        Dim rowIdx As Integer = FileList.Rows.Add(sName, sExt, sSize, sModified)
                        FileList.Rows(rowIdx).Tag = file
                        FileList.Rows(rowIdx).Cells(m_iStatusColumn).Value = CaptureStatusEditor.GetImage(file.FullName)
                    End If
                Next
                ' Sorting goes through FileList_SortCompare.
                FileList.Sort(colName, System.ComponentModel.ListSortDirection.Ascending)
                FileList_HighlightCurrentCapture()
            Catch exc As UnauthorizedAccessException
                Return
            End Try
        End If
    End Sub

    Private Sub cmdNewFolder_Click(sender As Object, e As EventArgs) Handles cmdNewFolder.Click
        DirTree.CreateNewDirectory()
    End Sub

    Private Sub cmdSetAsWorkingFolder_Click(sender As Object, e As EventArgs) Handles cmdSetAsWorkingFolder.Click
        ' Makes the tree's selection the main working folder, then hides this form.
        MainForm.DirectoryChanged(DirTree.SelectedDirectory.FullName)
        Me.Visible = False
    End Sub

    Private Sub LoadLegacy_Click(sender As Object, e As EventArgs) Handles cmdLoadLegacy.Click
        ' The working folder is set first, so the legacy dialog opens on the selected folder.
        cmdSetAsWorkingFolder_Click(Nothing, Nothing)
        LegacyDataDialog.LoadOrPop(Nothing)
    End Sub

    Private Sub colName_BeforeCellPaint(sender As Object, e As DevComponents.DotNetBar.Controls.BeforeCellPaintEventArgs)

    End Sub

    ''' <summary>
    ''' Runs the base refresh first, then forces a refresh if the tree has no selection or differs
    ''' from CurDir. RefreshMe still defers the work if the form is hidden.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        If m_bNeedsRefresh = False Then
            If IsNothing(DirTree.SelectedDirectory) Then
                m_bNeedsRefresh = True
            ElseIf DirTree.SelectedDirectory.FullName <> CurDir() Then
                m_bNeedsRefresh = True
            End If
        End If
        If m_bNeedsRefresh Then RefreshMe()
    End Sub

    ''' <summary>
    ''' Orders the Modified column by date and the Size column by number. Equal values, and all
    ''' other columns, fall through to a text compare, and ties there are broken by the text of the
    ''' first column.
    ''' </summary>
    Private Sub FileList_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles FileList.SortCompare
        e.SortResult = 0
        Dim str1 As String = CStr(e.CellValue1)
        Dim str2 As String = CStr(e.CellValue2)
        ' Option Compare Text makes these equality tests ignore case.
        If e.Column Is colModified AndAlso str1 <> str2 Then
            ' Comparing as text would put "10/2" before "9/1"; parsing gives a date order.
            e.SortResult = Date.Compare(Date.Parse(str1), Date.Parse(str2))
        ElseIf e.Column Is colSize AndAlso str1 <> str2 Then
            ' The size column orders by byte count.
            e.SortResult = Val(str1).CompareTo(Val(str2))
        Else
            If str1 = str2 Then 'sort by name
                str1 = FileList.Rows(e.RowIndex1).Cells(0).Value.ToString()
                str2 = FileList.Rows(e.RowIndex2).Cells(0).Value.ToString()
            End If
            ' Other columns compare as text.
            e.SortResult = String.Compare(str1, str2)
        End If
        ' Handled must be True, or the grid ignores SortResult and uses its own comparison.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Fetches the current capture's file name into a 256-character buffer and makes it relative.
    ''' It then selects the first-column cell of the first row whose file name matches, ignoring
    ''' case under Option Compare Text. Selection is cleared first, so nothing stays selected when
    ''' no row matches.
    ''' </summary>
    Private Sub FileList_HighlightCurrentCapture()
        Dim capName As New StringBuilder(256)
        Orion_GetCaptureFilename(CAP_CURRENT, capName)
        Filename_MakeRelative(capName)
        Dim capString As String = capName.ToString()
        FileList.ClearSelection()
        For index As Integer = 0 To FileList.RowCount - 1
            Dim info As FileInfo = TryCast(FileList.Rows(index).Tag, FileInfo)
            If info.Name = capString Then
                FileList(0, index).Selected = True
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Stays -1 until the constructor adds the status column.
    ''' </summary>
    Dim m_iStatusColumn As Integer = -1
    ''' <summary>
    ''' Updates only the status images from each row's FileInfo, without rereading the folder.
    ''' </summary>
    Public Sub RefreshFileListStatus()
        For Each row As DataGridViewRow In FileList.Rows
            row.Cells(m_iStatusColumn).Value = CaptureStatusEditor.GetImage(CType(row.Tag, FileInfo).FullName)
        Next

    End Sub
End Class
