' Keeps three lists in step: files in the current directory filtered by extension checkboxes, an
' ordered list of objects taken from those files, and a most-recently-used list of group (.zin)
' files. Objects enter the list by selection, drag and drop, or by reading a group file line by
' line, and group files are written back from it. Loading first removes every marker set from the
' live capture, then adds each listed object's full path through EVaRT_dll_Declarations; loading
' and unloading are refused while real-time running is on. m_objectPaths remembers full paths for
' objects added from outside the current folder so LoadObject can find them. Form_Initialize must
' fill the filter arrays and object cap before filtering or AddObject can work.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing

Friend Class FusionForm
	Inherits SmartForm
	
	''' <summary>
	''' Cap on MRU entries; AddToMRUList drops the last entry before inserting a new one when this
	''' many are present.
	''' </summary>
	Const MAX_MRU_SIZE As Integer = 10
	
    ''' <summary>
    ''' Each member indexes both m_cbFileFilters and m_strFileFilters, so the two arrays stay
    ''' aligned by enum value.
    ''' </summary>
    Public Enum FileFilters
        MARS
        PROP
        PROJECT
        GROUP
    End Enum

    ''' <summary>
    ''' The VB bound is count minus one, giving exactly one slot per FileFilters member; filled in
    ''' Form_Initialize.
    ''' </summary>
    Dim m_cbFileFilters([Enum].GetValues(GetType(FileFilters)).Length - 1) As Windows.Forms.CheckBox
    ''' <summary>
    ''' Extensions keep the leading dot so they compare directly with Path.GetExtension results.
    ''' </summary>
    Dim m_strFileFilters([Enum].GetValues(GetType(FileFilters)).Length - 1) As String
	
	''' <summary>
	''' Message codes passed to SendThisMessage by StartRunning and StopRunning respectively.
	''' </summary>
	Const MESSAGE_RUN As Integer = 2
	Const MESSAGE_PAUSE As Integer = 3

    ''' <summary>
    ''' Upper limit on listed objects: AddObject stops adding at this count and LoadObject skips
    ''' indices at or beyond it.
    ''' </summary>
    Dim iMax_Objects As Integer
	
    Dim m_DataObject As DataObject

    ' Full paths of listed objects that were added from outside the current folder.
    Dim m_objectPaths As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
	
	
	'dragging
    Dim m_dragStarted As Boolean
	
	''' <summary>
	''' Severity levels that SetStatusMessage maps to the status label's background colour.
	''' </summary>
	Private Enum MessageTypes
		MsgOK = 0
		MsgWarn = 1
		MsgError = 2
	End Enum
	
	Private Sub btnAddSelectedFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAddSelectedFiles.Click
        AddSelectedFilesToObjects()
	End Sub
	
	Private Sub btnClearMRU_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClearMRU.Click
		ClearMRUList()
	End Sub
	
	Private Sub btnClearObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClearObjects.Click
		ClearObjectList()
	End Sub
	
	''' <summary>
	''' Toggling any of the four filter checkboxes rebuilds the file list from the current
	''' directory.
	''' </summary>
	Private Sub btnFileType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _btnFileType_PROP.CheckedChanged, _btnFileType_MARS.CheckedChanged, _btnFileType_PRJ.CheckedChanged, _btnFileType_ZIN.CheckedChanged
		RefreshFileList(CurDir(), ActiveFileFilters())
	End Sub
	
	Private Sub btnLoadObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLoadObjects.Click
		LoadObjectsIntoDLL()
	End Sub
	
	''' <summary>
	''' Existing marker sets are always removed first, so with onlySelected only the selected rows
	''' remain loaded afterwards.
	''' </summary>
	Private Sub LoadObjectsIntoDLL(Optional ByVal onlySelected As Boolean = False)
		If IsRunning Then
			SetStatusMessage("Objects cannot be loaded while the system is running", MessageTypes.MsgWarn)
			Exit Sub
		End If
		UnloadAllObjects()
		If LoadObjects(onlySelected) Then
			SetStatusMessage("All objects were loaded successfully")
		Else
			SetStatusMessage("Some objects were not loaded successfully", MessageTypes.MsgError)
		End If
	End Sub
	
	Private Sub btnMoveObjectDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMoveObjectDown.Click
		MoveSelectedObject(1)
	End Sub
	
	Private Sub btnMoveObjectUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMoveObjectUp.Click
		MoveSelectedObject(-1)
	End Sub
	
	Private Sub btnPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPause.Click
		StopRunning()
	End Sub
	
	Private Sub btnQuickLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnQuickLoad.Click
		QuickLoadObjects()
	End Sub
	
	Private Sub btnRefreshFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRefreshFiles.Click
		RefreshFiles()
	End Sub
	
	Private Sub btnRemoveSelectedObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRemoveSelectedObjects.Click
		RemoveSelectedObjects(True)
	End Sub
	
	Private Sub btnRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRun.Click
		StartRunning()
	End Sub
	
	Private Sub btnSaveAsGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSaveAsGroup.Click
		WriteObjectGroup(False)
	End Sub
	
	Private Sub btnSaveSelectedAsGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSaveSelectedAsGroup.Click
		WriteObjectGroup(True)
	End Sub
	
	Private Sub btnSelectAllFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectAllFiles.Click
		SelectAllFiles(True)
	End Sub
	
	Private Sub btnSelectAllObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelectAllObjects.Click
		SelectAllObjects(True)
	End Sub
	
	Private Sub btnUnloadObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUnloadObjects.Click
		UnloadAllObjectsFromDLL()
	End Sub
	
	Private Sub UnloadAllObjectsFromDLL()
		If IsRunning Then
			SetStatusMessage("Objects cannot be unloaded while the system is running", MessageTypes.MsgWarn)
			Exit Sub
		End If
		UnloadAllObjects()
		SetStatusMessage("All objects were unloaded successfully")
	End Sub
	
	Private Sub btnUnselectAllFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUnselectAllFiles.Click
		SelectAllFiles(False)
	End Sub
	
	Private Sub btnUnselectAllObjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUnselectAllObjects.Click
		SelectAllObjects(False)
	End Sub
	
	''' <summary>
	''' Pairs each filter checkbox with its extension by enum index; ActiveFileFilters and AddObject
	''' depend on these slots being filled.
	''' </summary>
	Private Sub Form_Initialize()
        m_cbFileFilters(FileFilters.MARS) = _btnFileType_MARS
        m_cbFileFilters(FileFilters.PROP) = _btnFileType_PROP
        m_cbFileFilters(FileFilters.PROJECT) = _btnFileType_PRJ
        m_cbFileFilters(FileFilters.GROUP) = _btnFileType_ZIN

        m_strFileFilters(FileFilters.MARS) = ".mars"
        m_strFileFilters(FileFilters.PROP) = ".prop"
		m_strFileFilters(FileFilters.PROJECT) = ".prj"
		m_strFileFilters(FileFilters.GROUP) = ".zin"
		
		' Object cap is one less than MarkerSet_Max; for example a maximum of 8 gives 7 and the
		' title "Fusion  (7 Objects)".
		iMax_Objects = (EVaRT_dll_Declarations.MarkerSet_Max() - 1)
		
		m_dragStarted = False
        m_DataObject = New DataObject

        me.Text = "Fusion" & "  (" & iMax_Objects & " Objects" & ")"
    End Sub
	
    Sub RefreshFiles()
        RefreshFileList(CurDir(), ActiveFileFilters())
    End Sub
	
	''' <summary>
	''' Replaces the file list with bare file names from CurDir() whose extension is in fileFilters,
	''' so AddObject later resolves them against CurDir() too.
	''' </summary>
	Private Sub RefreshFileList(ByVal folder As String, ByVal fileFilters As List(Of String))
		listFiles.Items.Clear()
        Dim vFiles() As String
        vFiles = Directory.GetFiles(CurDir())
        Dim sFile As String
        For Each sFile In vFiles
            ' GetExtension returns ".mars" for "a.mars", but List.Contains is case-sensitive, so
            ' "a.MARS" is not listed.
            Dim strExt As String = IO.Path.GetExtension(sFile)
            If fileFilters.Contains(strExt) Then
                listFiles.Items.Add(IO.Path.GetFileName(sFile))
            End If
        Next

    End Sub
	
    ''' <summary>
    ''' Walks the enum in declaration order and collects the extension of each checked box; with
    ''' none checked the list is empty and the file list shows nothing.
    ''' </summary>
    Private Function ActiveFileFilters() As List(Of String)
        Dim bFileType As Boolean
        Dim result As New List(Of String)

        For Each iFilterType As FileFilters In [Enum].GetValues(GetType(FileFilters))
            bFileType = m_cbFileFilters(iFilterType).Checked
            If bFileType Then
                result.Add(m_strFileFilters(iFilterType))
            End If
        Next
        Return result

    End Function
	
	
    Private Sub SelectAllFiles(ByVal state As Boolean)
        Dim iFile As Integer
        For iFile = 0 To listFiles.Items.Count - 1
            listFiles.SetSelected(iFile, state)
        Next
    End Sub
	
	Private Sub SelectAllObjects(ByVal state As Boolean)
		Dim iObject As Integer
		For iObject = 0 To listObjects.Items.Count - 1
			listObjects.SetSelected(iObject, state)
		Next 
	End Sub
	
	''' <summary>
	''' Linear search lower-casing both sides; returns the first matching row index or -1.
	''' </summary>
	Private Function FindObject(ByVal strName As String) As Integer
        Dim iObject As Integer
        Dim strObject As String
        strObject = LCase(strName)

        FindObject = -1

        For iObject = 0 To listObjects.Items.Count - 1
            If LCase(listObjects.Items(iObject).ToString) = strObject Then
                FindObject = iObject
                Exit Function
            End If
        Next
    End Function
	
    ''' <summary>
    ''' Same case-insensitive linear search over the MRU combo items, returning -1 when absent.
    ''' </summary>
    Private Function FindInMRUList(ByVal strEntry As String) As Integer
        Dim iObject As Integer
        Dim strObject As String

        strObject = LCase(strEntry)

        FindInMRUList = -1

        For iObject = 0 To cboMRU.Items.Count - 1
            If LCase(cboMRU.Items(iObject).ToString) = strObject Then
                FindInMRUList = iObject
                Exit Function
            End If
        Next
    End Function
	
    Private Sub ClearMRUList()
        cboMRU.Items.Clear()
    End Sub
	
	''' <summary>
	''' Out-of-range indices, including 0 on an empty list, leave the selection unchanged.
	''' </summary>
	Private Sub SelectMRUIndex(ByVal idx As Integer)
        If (idx >= 0) And (idx < cboMRU.Items.Count) Then
            cboMRU.SelectedIndex = idx
        End If
    End Sub
	''' <summary>
	''' Moves an entry to the front of the MRU list, or inserts it there. selectItem is tested only
	''' against Nothing, so passing False still selects index 0.
	''' </summary>
	Private Sub AddToMRUList(ByVal strEntry As String, Optional ByVal selectItem As Object = Nothing)
        Dim iObject As Integer

        iObject = FindInMRUList(strEntry)
        ' Already at the front: nothing changes, not even the selection.
        If iObject = 0 Then
            Exit Sub
        ElseIf iObject > 0 Then
            'remove
            cboMRU.Items.RemoveAt(iObject)
        ElseIf cboMRU.Items.Count = MAX_MRU_SIZE Then
            ' Not found and list full: the oldest entry, at index 9, is dropped before inserting.
            cboMRU.Items.RemoveAt((MAX_MRU_SIZE - 1))
        End If
        cboMRU.Items.Insert(0, strEntry)
		If Not selectItem Is Nothing Then
			SelectMRUIndex(0)
		End If
    End Sub
	
	''' <summary>
	''' Accepts only .prj, .prop or .mars names, case-insensitively, and only while below the object
	''' cap; .zin files must go through AddObjectsFromFusionFile instead. The file must exist, and a
	''' name already listed (case-insensitive) is ignored, so two same-named files from different
	''' folders cannot both be listed.
	''' </summary>
	Private Sub AddObject(ByVal strFileName As String, Optional ByVal bFullPath As Boolean = False)
        If listObjects.Items.Count >= iMax_Objects Then
            Exit Sub
        Else
            If Not (StringEndsWith(strFileName, m_strFileFilters(FileFilters.PROJECT)) Or _
                    StringEndsWith(strFileName, m_strFileFilters(FileFilters.PROP)) Or _
                    StringEndsWith(strFileName, m_strFileFilters(FileFilters.MARS))) Then
                Exit Sub
            End If
        End If
		
		Dim strFullPath As String
		Dim strFName As String
		
		If bFullPath Then
			strFullPath = strFileName
			' Takes the text after the last backslash, e.g. "C:\data\a.prj" gives LastIndexOf 7
			' and Substring(8, 5) = "a.prj"; with no backslash the whole string is kept.
			strFName = strFileName.Substring(strFileName.LastIndexOf("\") + 1, strFileName.Length - (strFileName.LastIndexOf("\") + 1))
		Else
            strFullPath = CurDir() & "\" & strFileName
            strFName = strFileName
        End If
		
        If Not File.Exists(strFullPath) Then
            Exit Sub
        End If
		
		' Only a newly listed name updates m_objectPaths; a relative add removes any stale full
		' path so LoadObject falls back to CurDir().
		If FindObject(strFName) < 0 Then
            listObjects.Items.Add(strFName)
            If bFullPath Then
                m_objectPaths(strFName) = strFullPath
            Else
                m_objectPaths.Remove(strFName)
            End If
        End If
    End Sub
	
    Private Sub ClearObjectList()
        listObjects.Items.Clear()
    End Sub
	
    ''' <summary>
    ''' Group files are expanded into their objects and recorded in the MRU list; every other
    ''' selected file goes through AddObject. EndsWith here is case-sensitive, so "g.ZIN" reaches
    ''' AddObject and is rejected.
    ''' </summary>
    Private Sub AddSelectedFilesToObjects()
        Dim iFile As Integer
        For iFile = 0 To listFiles.Items.Count - 1
            If listFiles.GetSelected(iFile) Then
                If Not (listFiles.Items(iFile).ToString.EndsWith(m_strFileFilters(FileFilters.GROUP))) Then
                    AddObject(listFiles.Items(iFile).ToString)
                Else
                    AddObjectsFromFusionFile(listFiles.Items(iFile).ToString)
                    AddToMRUList(listFiles.Items(iFile).ToString, False)
                End If
            End If
        Next
        ' Selects the front MRU entry even when no group file was added.
        SelectMRUIndex(0)
    End Sub
	
	''' <summary>
	''' Scans bottom-up so first ends at the lowest selected index; e.g. rows 2 and 5 selected
	''' returns 2 with first = 2, and none selected returns 0 with first = -1.
	''' </summary>
	Private Function CountSelectedObjects(ByRef first As Integer) As Integer
		Dim iObject, iCount As Integer
		
		first = -1
        iCount = 0
		
        For iObject = listObjects.Items.Count - 1 To 0 Step -1
            If listObjects.GetSelected(iObject) Then
                iCount = iCount + 1
                first = iObject
            End If
        Next
		
		CountSelectedObjects = iCount
	End Function
	
	''' <summary>
	''' keepSelected is honoured only when exactly one row was selected; that index is then
	''' reselected so repeated clicks remove successive rows.
	''' </summary>
	Private Sub RemoveSelectedObjects(ByVal keepSelected As Boolean)
		Dim iObject, firstIdx As Integer
		
		If CountSelectedObjects(firstIdx) > 1 Then
			keepSelected = False
		End If
		' Removes from the end so indices still to be checked do not shift.
		For iObject = listObjects.Items.Count - 1 To 0 Step -1
			If listObjects.GetSelected(iObject) Then
				listObjects.Items.RemoveAt(iObject)
			End If
		Next 
		
		If keepSelected And (firstIdx >= 0) And (listObjects.Items.Count > 0) Then
			' Clamps when the last row was removed, e.g. removing index 4 of 5 rows reselects
			' index 3.
			If firstIdx >= listObjects.Items.Count Then
				firstIdx = listObjects.Items.Count - 1
			End If
			listObjects.SetSelected(firstIdx, True)
		End If
	End Sub
	
	''' <summary>
	''' Moves only when exactly one row is selected; direction is -1 for up and +1 for down.
	''' </summary>
	Private Sub MoveSelectedObject(ByVal direction As Integer)
		Dim firstSel, nSelected As Integer
		nSelected = CountSelectedObjects(firstSel)
		If nSelected = 1 Then
			MoveObject(firstSel, firstSel + direction)
		End If
	End Sub
	
	''' <summary>
	''' Swaps two rows and carries the selection along, so repeated moves act on the same item; a
	''' target outside the list, such as moving the top row up, does nothing.
	''' </summary>
	Private Sub MoveObject(ByVal fromIdx As Integer, ByVal toIdx As Integer)
		Dim tmp As String
		If (toIdx >= 0) And (toIdx < listObjects.Items.Count) Then
			tmp = string.Copy(listObjects.Items(toIdx).ToString)
			listObjects.SetSelected(fromIdx, False)
			listObjects.Items(toIdx) = listObjects.Items(fromIdx)
			listObjects.Items(fromIdx) = tmp
			listObjects.SetSelected(toIdx, True)
		End If
    End Sub

    ''' <summary>
    ''' Used by the On Error handlers to release a reader or writer without raising a second error.
    ''' </summary>
    Private Sub CloseQuietly(ByVal obj As IDisposable)
        If obj Is Nothing Then Exit Sub
        Try
            obj.Dispose()
        Catch
        End Try
    End Sub

    Private Function StringEndsWith(ByVal strInput As String, ByVal strEnding As String) As Boolean
        Return strInput.EndsWith(strEnding, StringComparison.CurrentCultureIgnoreCase)
    End Function

    ''' <summary>
    ''' False when the list is empty, when onlySelected is set and nothing is selected, or when any
    ''' considered name is missing from folder. Paths in m_objectPaths are not consulted, so an
    ''' object added from elsewhere counts as missing unless a same-named file is in folder.
    ''' </summary>
    Private Function VerifyObjects(ByVal folder As String, ByVal onlySelected As Boolean) As Boolean
        Dim iObject As Integer
        Dim targetfile As String

		VerifyObjects = (listObjects.Items.Count > 0)
		If VerifyObjects And onlySelected Then
			VerifyObjects = (listObjects.SelectedItems.Count > 0)
		End If
		
		For iObject = 0 To listObjects.Items.Count - 1
			If (Not onlySelected Or (onlySelected And listObjects.GetSelected(iObject))) Then
				targetfile = folder & "\" & listObjects.Items(iObject).ToString
				If Not File.Exists(targetfile) Then
					VerifyObjects = False
				End If
			End If
		Next
    End Function
	
	''' <summary>
	''' Verifies first, then asks for a target, then writes; the file list is refreshed only if .zin
	''' files are currently shown.
	''' </summary>
	Private Sub WriteObjectGroup(ByVal onlySelected As Boolean)
        If Not VerifyObjects(CurDir(), onlySelected) Then
            SetStatusMessage("Some objects are not valid - not saved", MessageTypes.MsgWarn)
            Exit Sub
        End If

        Dim targetFile As String
		targetFile = BrowseForZinFile()
		' FileName is cleared before ShowDialog, so a cancelled dialog returns an empty name and
		' nothing is written.
		If Len(targetFile) = 0 Then
			Exit Sub
        End If

        If Not WriteObjectGroupToFile(targetFile, onlySelected) Then
            GlobalScope.MsgBox("Object group could not be saved", MsgBoxStyle.Exclamation, Nothing)
        ElseIf ActiveFileFilters().Contains(m_strFileFilters(FileFilters.GROUP)) Then
            RefreshFiles()
        End If
        Me.Focus()
    End Sub

    Private Function BrowseForZinFile() As String
        On Error GoTo ErrorHandler

        Dim strTrimmedFileName As String
        Dim strFileName As String

        BrowserSave.Title = "Save Fusion Object Group"
        BrowserSave.Filter = "Fusion Object Groups (.zin)|*.zin"
        BrowserSave.FilterIndex = 1
        BrowserSave.DefaultExt = ".zin"
        BrowserSave.RestoreDirectory = False
        BrowserSave.OverwritePrompt = True

        BrowserSave.InitialDirectory = CurDir()
        BrowserSave.FileName = ""

        BrowserSave.ShowDialog()

        strFileName = BrowserSave.FileName

        BrowseForZinFile = strFileName

        Me.Focus()
        Exit Function

ErrorHandler:
        BrowseForZinFile = ""
        Exit Function
    End Function

    ''' <summary>
    ''' Writes bare object names, one per line, so reading the group back resolves them against the
    ''' current directory.
    ''' </summary>
    Private Function WriteObjectGroupToFile(ByVal zinFile As String, ByVal onlySelected As Boolean) As Boolean
        On Error GoTo ErrorHandler

        Dim strTrimmedPath As String
        Dim ofile As StreamWriter
        Dim i As Integer

        ' The MRU entry is relative when the file lies in CurDir(), e.g. "C:\work\g.zin" with
        ' CurDir "C:\work" becomes "g.zin"; a file elsewhere keeps its full path.
        strTrimmedPath = zinFile.Replace(CurDir() & "\", "")


        If File.Exists(zinFile) Then
            File.Delete(zinFile)
        End If

        ofile = New StreamWriter(zinFile, False)
        For i = 0 To listObjects.Items.Count - 1
            If (Not onlySelected) Or (onlySelected And listObjects.GetSelected(i)) Then
                ofile.WriteLine(listObjects.Items(i).ToString)
            End If
        Next
        ofile.Close()
        WriteObjectGroupToFile = True
        AddToMRUList(strTrimmedPath, True)

        Me.Focus()
        Exit Function

' Any failure closes the writer and returns False; the target may by then be deleted or partly
' written.
ErrorHandler:
        CloseQuietly(ofile)
        WriteObjectGroupToFile = False
        Exit Function
    End Function
	
	''' <summary>
	''' Each line is added as a name relative to CurDir(), wherever the group file itself lies. A
	''' missing group file returns silently, and read errors close the reader without a status
	''' message.
	''' </summary>
	Private Sub AddObjectsFromFusionFile(ByVal zinFile As String, Optional ByVal bFullPath As Boolean = False)
		On Error GoTo ErrorHandler
		
		Dim strFullPath As String
		Dim strObject As String
		
		If bFullPath Then
			strFullPath = zinFile
		Else
			strFullPath = CurDir() & "\" & zinFile
		End If
		
		If Not File.Exists(strFullPath) Then
			Exit Sub
		End If
		
		Dim ifile As StreamReader
		ifile = New StreamReader(strFullPath)
        Do While Not ifile.EndOfStream
            strObject = ifile.ReadLine()
            AddObject(strObject)
        Loop
        ifile.Close()

        Me.Focus()
        Exit Sub

ErrorHandler:
        CloseQuietly(ifile)
    End Sub
	
    ''' <summary>
    ''' Mirrors the real-time state reported by IsRealTime.
    ''' </summary>
    Private Function IsRunning() As Boolean
        If EVaRT_dll_Declarations.IsRealTime() Then
            IsRunning = True
        Else
            IsRunning = False
        End If
    End Function
	
	''' <summary>
	''' Sends the run message and pumps UI events until real-time running is reported; the wait has
	''' no timeout.
	''' </summary>
	Private Sub StartRunning()
		If IsRunning Then
			Exit Sub
        Else
            EVaRT_dll_Declarations.SendThisMessage(MESSAGE_RUN, 0, 0)
        End If

        While Not IsRunning()
			System.Windows.Forms.Application.DoEvents()
		End While
		
		Me.Activate()
	End Sub
	
	''' <summary>
	''' Only when running: sends the pause message and pumps events until running stops, then
	''' reactivates the form.
	''' </summary>
	Private Sub StopRunning()
		If IsRunning Then
            EVaRT_dll_Declarations.SendThisMessage(MESSAGE_PAUSE, 0, 0)
		
			While IsRunning
				System.Windows.Forms.Application.DoEvents()
			End While
		
			Me.Activate()
		End If
		
		Me.Focus()
	End Sub
	
    ''' <summary>
    ''' The index must lie within both the list and the object cap. The full path comes from
    ''' m_objectPaths, else CurDir(); success means the file exists and Orion_AddMarkerSet returns
    ''' 0. LoadObjects passes bRaiseEvents False so the capture-changed event fires once per batch.
    ''' </summary>
    Private Function LoadObject(ByVal idx As Integer, Optional ByVal bRaiseEvents As Boolean = True) As Boolean
        LoadObject = False
        If (idx >= 0) And (idx < listObjects.Items.Count) And (idx < iMax_Objects) Then
            Dim strFullPath As String
            If Not m_objectPaths.TryGetValue(listObjects.Items(idx).ToString, strFullPath) Then
                strFullPath = CurDir() & "\" & listObjects.Items(idx).ToString
            End If
            If File.Exists(strFullPath) Then
                Dim result As Integer
                result = EVaRT_dll_Declarations.Orion_AddMarkerSet(CAP_LIVE, strFullPath)
                'success
                If result = 0 Then
                    LoadObject = True
                End If
            End If
        End If
		
		If bRaiseEvents Then
            coRTex.Events.RaiseOnCaptureChanged()
        End If
        Me.Focus()
    End Function
	
	''' <summary>
	''' Clears every marker set from the live capture and signals both capture and main-marker-set
	''' changes.
	''' </summary>
	Private Sub UnloadAllObjects()
        EVaRT_dll_Declarations.Orion_RemoveAllMarkerSets(CAP_LIVE)
        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()
        Me.Focus()
    End Sub
	
	''' <summary>
	''' Keeps going after failures and returns False if any considered object failed; with
	''' onlySelected and nothing selected it returns True.
	''' </summary>
	Private Function LoadObjects(ByVal onlySelected As Boolean) As Boolean
		Dim bAllSuccess As Boolean
		Dim i As Integer
		
		bAllSuccess = True
		For i = 0 To listObjects.Items.Count - 1
			If (Not onlySelected) Or (onlySelected And listObjects.GetSelected(i)) Then
				If Not LoadObject(i, False) Then
					bAllSuccess = False
				End If
			End If
		Next
		LoadObjects = bAllSuccess
        coRTex.Events.RaiseOnCaptureChanged()
        Me.Focus()
    End Function
	
	''' <summary>
	''' Green for OK, yellow for warnings, red for errors.
	''' </summary>
	Private Sub SetStatusMessage(ByVal msg As String, Optional ByVal t As MessageTypes = MessageTypes.MsgOK)
		lblStatus.Text = msg
		Select Case t
			Case MessageTypes.MsgOK
				lblStatus.BackColor = Color.Lime
			Case MessageTypes.MsgWarn
				lblStatus.BackColor = Color.Yellow
			Case MessageTypes.MsgError
				lblStatus.BackColor = Color.Red
		End Select
	End Sub
	
	''' <summary>
	''' Reloads the selected MRU group from scratch. Path.Combine returns the entry unchanged when
	''' it is already a full path, so both relative and absolute MRU entries resolve.
	''' </summary>
	Private Sub QuickLoadObjects()
        If cboMRU.SelectedIndex < 0 Then
            Exit Sub
        End If
		
        Dim strFile As String
        strFile = cboMRU.SelectedItem
		Dim strFullPath As String = IO.Path.Combine(CurDir(), strFile)
		
        If Not File.Exists(strFullPath) Then
            SetStatusMessage(strFile & " doesn't exist in the current folder", MessageTypes.MsgWarn)
            Exit Sub
        End If

        Dim bRestart As Boolean
        bRestart = IsRunning()
        ' Running must stop first because LoadObjectsIntoDLL refuses to load while running.
        If bRestart Then
            StopRunning()
        End If

        ' Clear objects
        ClearObjectList()

        ' Repopulate from selected MRU item
        AddObjectsFromFusionFile(strFullPath, True)

        ' Reload objects into DLL
        LoadObjectsIntoDLL()

        ' Restarts only if running was on before, restoring the previous state.
        If bRestart Then
            StartRunning()
        End If

        ' Add to MRU
        AddToMRUList(strFile, True)

        Me.Focus()
    End Sub

    ''' <summary>
    ''' An internal drag carries the listFiles control itself, so the drop adds its selected files.
    ''' External drops are classified by the text after the last dot: PRJ and PROP go to AddObject
    ''' with full paths, ZIN is expanded, and anything else, including MARS, is ignored.
    ''' </summary>
    Private Sub listObjects_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles listObjects.DragDrop
        Dim ctl As ListBox
        If e.Data.GetDataPresent(GetType(ListBox)) Then
            'originates in this app
            ctl = e.Data.GetData(GetType(ListBox))
            If ctl Is listFiles Then
                AddSelectedFilesToObjects()
            End If
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop, True) Then
            'external file drop
            Dim i As Integer
            Dim dotLoc As Integer
            Dim nLength As Integer
            Dim strExt As String
            Dim strFiles() As String
            strFiles = e.Data.GetData(DataFormats.FileDrop, True)

            If Not strFiles Is Nothing Then
                Dim iLastFile As Integer = strFiles.Length - 1
                For i = 0 To iLastFile
                    dotLoc = strFiles(i).LastIndexOf(".")
                    nLength = strFiles(i).Length
                    ' E.g. "C:\x\a.prop" yields "prop"; with no dot, dotLoc is -1 and the whole
                    ' path is taken.
                    strExt = strFiles(i).Substring(dotLoc + 1, nLength - (dotLoc + 1))
                    Select Case UCase(strExt)
                        Case "PRJ", "PROP"
                            AddObject(strFiles(i), True)
                        Case "ZIN"
                            AddObjectsFromFusionFile(strFiles(i), True)
                    End Select
                    Console.WriteLine(strFiles(i))
                Next
            End If
        End If
        Me.Focus()
    End Sub
	
	''' <summary>
	''' Every drag over the object list is offered as a link; the drop handler decides what to
	''' accept.
	''' </summary>
	Private Sub listObjects_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles listObjects.DragOver
		e.Effect = DragDropEffects.Link
	End Sub
	
	Private Sub listFiles_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles listFiles.GiveFeedback
		e.UseDefaultCursors = True
	End Sub
	
	''' <summary>
	''' Holding any mouse button while moving starts a drag that carries the listbox, which
	''' listObjects_DragDrop recognises as internal.
	''' </summary>
	Private Sub listFiles_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listFiles.MouseMove
        If e.Button <> MouseButtons.None Then
            listFiles.DoDragDrop(listFiles, DragDropEffects.Link)
        End If
	End Sub
End Class
