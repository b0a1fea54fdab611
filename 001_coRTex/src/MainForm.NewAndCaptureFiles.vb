' Saves, packages, replaces, closes and loads motion-capture files for the main form by calling
' the capture library's Orion_* functions and then refreshing the dashboards, outline, caption and
' capture events. Save goes to Save As when no capture file name exists or a legacy import is
' pending; both paths save the setup and any file-less marker sets before the capture itself.
' Loading has a post-processing path (LoadCapture) and a live path (LoadCaptureLive); each moves
' the working directory to the file's folder first and wraps the load in
' DisableGraphics/EnableGraphics with a wait cursor. Option Compare Text makes every = and <>
' between strings here case-insensitive, including the directory comparison in SaveCaptureAs.
Option Compare Text

Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar.Rendering
Imports DevComponents.DotNetBar
Imports System.Text
Imports FileDialogExtenders
Imports EViconDLL.EVaRT_dll_Declarations

Partial Friend Class MainForm
    Inherits SmartForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds the form and sets both main splitters' look after InitializeComponent has created
    ''' them; any exception is shown in a message box rather than thrown, so construction continues.
    ''' </summary>
    Public Sub New()
        Try
            If g_bInit Then MsgBox("INTERNAL ERROR: A duplicate Mainform instance is being created! Use Invoke to avoid this!: " & vbNewLine & vbNewLine & Environment.StackTrace)
            g_bInit = False

            InitializeComponent()

            InitSplitterLook(SplitMainLeft)
            InitSplitterLook(SplitMainRight)

            Static bInitDone As Boolean = False
            If Not bInitDone Then bInitDone = True

            HandleClosing = False
        Catch ex As Exception
            MsgBox("MainForm: " & ex.Message)
        End Try
    End Sub

#Region " Tab Control Definitions "

    ''' <summary>
    ''' Two entries, indexes 0 and 1.
    ''' </summary>
    Private m_iSelectedControl(0 To 1) As Integer


#End Region

#Region " 3D Popup Menu Controls "

#Region "Events"

    ''' <summary>
    ''' Declared WithEvents so that handlers using a Handles clause attach to these popup menu
    ''' items.
    ''' </summary>
    Public WithEvents ThreeDPopup_Identified As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_ShowLinks As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_Numbers As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_ShowMarkerSetNames As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_ShowMarkerNumbers As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_ShowMarkerNames As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_Trajectories As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_VirtualMarkers As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_Htrdata As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ThreeDPopup_ShowSkeletonShadow As System.Windows.Forms.ToolStripMenuItem


#End Region

#End Region

    ''' <summary>
    ''' Saves the current post capture in place, or goes to the Save As dialog when there is nothing
    ''' to save in place.
    ''' </summary>
    Public Sub mnuSaveCapture_Action()
        ' Buffer for the DLL to fill with the current post capture's file name; an empty result
        ' means no capture file exists yet.
        Dim StrCaptureFileName As New StringBuilder(256)
        Orion_GetCaptureFilename(CAP_POST, StrCaptureFileName)

        Dim prevCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        'Check for no captureFile
        If StrCaptureFileName.Length = 0 OrElse Not g_ImportedLegacyTrxFileName.Length = 0 Then
            Dim strFileName As String = Nothing ' default
            ' Proposes the imported file's base name with "cap" appended; with no legacy import,
            ' strFileName stays Nothing and Save As picks the capture's own name.
            If Not g_ImportedLegacyTrxFileName.Length = 0 Then strFileName = BuildImportedBaseFileName(g_ImportedLegacyTrxFileName) & "cap"

            mnuSaveCaptureAs_Action(strFileName)
        Else
            ' A nonzero result from saving the setup stops the save before any marker set or
            ' capture file is written.
            If SaveSetup() <> 0 Then Return

            ' Each marker set with no file of its own must be saved first; if the user does not
            ' save one, the capture is not saved.
            If Not SaveMarkerSetsWithoutFiles(CAP_POST) Then Return

            Dim rc As Integer = Orion_Post_SaveCapture()
            If rc <> 0 Then
                MsgBox("There were errors saving this capture." & vbNewLine & _
                       "See status log for more information.")
            Else
                ' Legacy import names are cleared only when the save succeeds, so a failed save
                ' sends the next save to Save As again.
                g_ImportedLegacyPrjFileName = ""
                g_ImportedLegacyTrxFileName = ""
            End If

            'Can change appearance by capture state color changes and presence of name
            ctlMainMarkerSetSelector.UpdateMe()
            ctlCaptureOutline.RefreshMe() 'May have changed VC, rate, KF. or just the file name
            RefreshCaption()
        End If

        Cursor.Current = prevCursor
    End Sub

    ''' <summary>
    ''' Asks for a .cap target and hands it to SaveCaptureAs. The default name is the passed name,
    ''' else the legacy import's base name plus "cap", else the name part of the current post
    ''' capture's file.
    ''' </summary>
    Private Sub mnuSaveCaptureAs_Action(Optional ByVal strFileName As String = Nothing)
        Try
            DialogSave.Title = My.Resources.strSaveCaptureAsdotdotdot
            DialogSave.Filter = "Capture Files|" & "*.cap"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".cap"
            DialogSave.OverwritePrompt = True
            DialogSave.CheckPathExists = True
            DialogSave.RestoreDirectory = True
            DialogSave.InitialDirectory = CurDir()

            If strFileName Is Nothing OrElse strFileName.Length = 0 Then
                If Not g_ImportedLegacyTrxFileName.Length = 0 Then
                    strFileName = BuildImportedBaseFileName(g_ImportedLegacyTrxFileName) & "cap"
                Else
                    Dim tmpFileName As New StringBuilder(MAX_PATH)
                    Orion_GetCaptureFilename(CAP_POST, tmpFileName)
                    Filename_GetName(tmpFileName.ToString(), tmpFileName)
                    strFileName = tmpFileName.ToString()
                End If
            End If

            DialogSave.FileName = strFileName
            ' Cancel leaves the capture and working directory untouched; any other result goes on
            ' to SaveCaptureAs.
            m_MyResult = DialogSave.ShowDialog()
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            SaveCaptureAs(DialogSave.FileName)

        Catch ex As Exception
            MsgBox("SaveCaptureAs menu item exception = " & ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Packages the loaded post capture into a folder or a .zip, using options from
    ''' PackageCaptureDialog.
    ''' </summary>
    Private Sub mnuPackageCapture_Action(Optional ByVal bForceOptionsDialogToShow As Boolean = False)
        Dim tmpFileName As New StringBuilder(MAX_PATH)
        Orion_GetCaptureFilename(CAP_POST, tmpFileName)
        Dim sCaptureFile As String = tmpFileName.ToString()
        ' tmpFileName is overwritten with the name part only, while sCaptureFile keeps the full
        ' path for the options dialog.
        Filename_GetName(tmpFileName.ToString(), tmpFileName)

        If tmpFileName.ToString() = ("") Then
            MsgBox("No capture loaded to package.")
            Return
        End If

        ' Clearing DontShowThis makes LoadOrPopDialog show the options dialog even if the user
        ' chose to hide it.
        If bForceOptionsDialogToShow = True Then PackageCaptureDialog.DontShowThis = False

        Dim rc As DialogResult = PackageCaptureDialog.LoadOrPopDialog(sCaptureFile)
        If rc <> Windows.Forms.DialogResult.OK Then Return

        Dim strSaveLoc As String = ""   'If not empty, will skip the save folder dialog and put the selected file(s) directly in this location
        ' A package type of 0 means a folder; any other value means a zip archive.
        Dim bZipArchive As Boolean = (PackageCaptureDialog.GetPackageType() <> 0)  'True for zip archive, false for folder

        If bZipArchive = False Then
            DialogFolder.SelectedPath = CurDir()
            rc = DialogFolder.ShowDialog()
            ' In VB, comparing a string with Nothing is also true for an empty string, so a
            ' cancelled dialog that leaves the path empty keeps strSaveLoc empty.
            If Not(DialogFolder.SelectedPath = Nothing) Then 'If they canceled, don't set to empty
                ' Folder packages go into a subfolder named after the capture, e.g. chosen folder
                ' D:\out and capture walk1 give D:\out\walk1.
                strSaveLoc = DialogFolder.SelectedPath & IO.Path.DirectorySeparatorChar & tmpFileName.ToString()
            End If

        Else 'Prompt for save file name (.zip suffix) instead of a directory

            Dim sBaseFilename As New StringBuilder(260)
            sBaseFilename.Append(tmpFileName.ToString())

            ' Sets the suffix to zip on the proposed name so the dialog offers, e.g., walk1.zip.
            Filename_ReplaceSuffix(sBaseFilename, "zip") 'Assure correct suffix and remove from baseFilename

            DialogSave.Title = My.Resources.strPackageCapturedotdotdot
            DialogSave.Filter = "Capture Archive Files|" & "*.zip"
            DialogSave.FilterIndex = 0
            DialogSave.DefaultExt = ".zip"
            DialogSave.AddExtension = True
            DialogSave.OverwritePrompt = True
            DialogSave.CheckPathExists = True
            DialogSave.RestoreDirectory = True
            DialogSave.InitialDirectory = CurDir()
            DialogSave.FileName = sBaseFilename.ToString()

            rc = DialogSave.ShowDialog()
            If Not(DialogSave.FileName = Nothing) Then 'If they canceled, don't set to empty

                If Not DialogSave.FileName.EndsWith(".zip") Then
                    MsgBox("Specified file suffix must be .zip")
                    Return
                End If

                ' FileInfo turns a relative name from the dialog into an absolute path for
                ' PackageCapture.
                Dim info As New IO.FileInfo(DialogSave.FileName)
                strSaveLoc = info.FullName
            End If

        End If

        ' rc holds the result of whichever dialog was shown last, so cancelling the folder or zip
        ' dialog stops packaging here.
        If rc <> Windows.Forms.DialogResult.OK Then Return

        ' The PackageCaptureDialog needs to send its current options to OrionCONFIG.ini
        ' in case the form was never shown and the user still interacts with the toolbar
        ' buttons.
        PackageCaptureDialog.SendOptionsToDLL()

        'Calls Package_Begin() for us
        If PackageCapture(False, strSaveLoc, g_GraphProperties.m_DescFilename, bZipArchive, _
                          Logger.StatusBarLogger, PackageCaptureDialog.bSupportFilesSelected) <> 0 Then
            MsgBox("Error packaging capture.")
        End If

    End Sub

    ''' <summary>
    ''' Replaces the loaded capture's tracks with those of another capture file after the user
    ''' confirms that non-track data will be unloaded.
    ''' </summary>
    Private Sub mnuReplaceTracks_Action()
        'Confirm unloading of non-tracks
        Dim res As MsgBoxResult = MsgBox("This will unload all non-tracks data.", MsgBoxStyle.OkCancel)
        If res = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim strFilename As New StringBuilder(256)

        Dim lc As New LoadCaptureEx(True, False)
        Dim d As String = CurDir()
        ' Builds a wildcard pattern in the current directory, e.g. C:\data becomes C:\data\*.cap,
        ' so the dialog opens there filtered to captures.
        If Not d.EndsWith(IO.Path.DirectorySeparatorChar) Then d = d & IO.Path.DirectorySeparatorChar
        d = d & "*.cap"
        lc.FileDlgFileName = d

        Try
            ' Exit Sub inside this Try still runs the Finally block, so the dialog is disposed on
            ' cancel too.
            m_MyResult = lc.ShowDialog(Me)
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim prevCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Dim numWarnings As Integer = 0
            Dim rc As Integer = Orion_Post_ReplaceTracks(lc.FileDlgFileName, numWarnings)

            ' The dashboards, caption, events and NewTracksLoaded are refreshed whether or not the
            ' replace succeeded, since the DLL may have changed state either way.
            ctlPostProcessDashBoard.RefreshMe(False)
            RefreshCaption()

            coRTex.Events.RaiseOnCaptureChanged()
            coRTex.Events.RaiseOnMainMarkerSetChanged()

            NewTracksLoaded()

            Cursor.Current = prevCursor
            If rc <> 0 Then
                MsgBox("Replace Tracks failed")
            ElseIf numWarnings > 0 Then
                MsgBox("Replace Tracks reported some warnings." & vbNewLine & _
                       "See the status log for more information.")
            End If
        Catch ex As Exception
            MessageBox.Show("Replace Tracks menu item exception = " & ex.ToString())
        Finally
            lc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the user does not cancel the save query and the DLL closes the
    ''' capture with result 0; callers can use False to abandon whatever needed the capture closed.
    ''' </summary>
    Public Function mnuCloseCapture_Action() As Boolean
        If QuerySaveCurrentCapture() = Windows.Forms.DialogResult.Cancel Then
            Return False
        End If

        Dim rc As Integer = Orion_Post_CloseCapture(False)
        If rc <> 0 Then
            MsgBox("Error closing capture." & vbNewLine & _
                   "See status log for more information.")
            Return False
        End If

        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()

        ' Marks displayed data stale so that trajectories are drawn again the next time data is
        ' shown.
        bDisplayedDataInvalid = True ' make sure next time data is shown trajectories are also displayed
        RedrawGraphics(0)
        RefreshCaption()

        Return True
    End Function

    Private Sub mnuImportLegacyData_Action()
        LegacyDataDialog.LoadOrPop()
    End Sub

    ''' <summary>
    ''' Saves the post capture under a new full path, moving the working directory to the target
    ''' folder when it differs.
    ''' </summary>
    Public Sub SaveCaptureAs(ByVal fileName As String)
        Dim prevCursor As Cursor = Cursor.Current

        Try
            Dim info As New IO.FileInfo(fileName)

            Dim oldWD As String = CurDir()
            Dim newWD As String = info.Directory.FullName
            ' Because of Option Compare Text, folders that differ only in letter case count as the
            ' same directory and no directory-change query is shown.
            Dim changingDirectories As Boolean = (newWD <> oldWD)
            If changingDirectories AndAlso QueryOkayToChangeWorkingDir(NewDirReason.SaveCaptureAs) = False Then
                Exit Sub
            End If

            ' The directory is switched before the setup and marker sets are saved so they are
            ' written into the new folder.
            DirectoryChanged(newWD)

            If SaveSetup() <> 0 Then Return

            ' Marker sets without files are saved relative to the target folder, not the old
            ' working directory.
            If Not SaveMarkerSetsWithoutFiles(CAP_POST, info.DirectoryName) Then Return

            Cursor.Current = Cursors.WaitCursor
            Dim rc As Integer = Orion_Post_SaveCaptureAs(info.FullName)
            If rc <> 0 Then
                MsgBox("Error saving capture." & vbNewLine & _
                       "See status log for more information.")
            Else
                ' Files tied to the old folder are unloaded only after a successful save into a
                ' different folder.
                If changingDirectories Then UnloadFilesForDirectoryChange(NewDirReason.SaveCaptureAs)

                DirectoryChanged(newWD)  ' in case an event handler messes with the dir after the change

                ' Legacy import names are cleared only after a successful save.
                g_ImportedLegacyPrjFileName = ""
                g_ImportedLegacyTrxFileName = ""
            End If

            RefreshCaption()
            ctlCaptureOutline.RefreshMe() 'May have changed VC, rate, KF. or just the file name
            ctlMainMarkerSetSelector.UpdateMe()
        Catch ex As Exception
            MessageBox.Show("SaveCaptureAs exception = " & ex.ToString())
        End Try

        Cursor.Current = prevCursor
    End Sub

    ''' <summary>
    ''' Loads a capture for post-processing and returns the DLL result, or -1 if the user cancels or
    ''' the directory cannot be set. When bLoadVC is True and the capture loaded, the returned value
    ''' is the VC load result instead.
    ''' </summary>
    Public Function LoadCapture(ByRef _strCaptureFile As String, ByVal bLoadCal As Boolean, ByVal bLoadVC As Boolean, Optional ByVal bForceSilent As Boolean = False) As Integer
        'Remove the host PC portion of the filename (if it exists) before trying to work with the filename
        Dim strCaptureFile As String = MakeAbsolute(RemovePathSymbols(_strCaptureFile))

        'Unload setup?
        If bLoadCal = True Then
            ' While live cameras are the source, the setup is never loaded; OK continues with
            ' bLoadCal forced to False, Cancel returns -1 before anything else changes.
            If RawData_GetSource() = SOURCE_E1 Then
                Dim res As MsgBoxResult = MsgBox("You are connected to live cameras. Load Capture will skip loading the setup file.", MsgBoxStyle.OkCancel, "Load Capture")
                If res = MsgBoxResult.Cancel Then Return -1
                bLoadCal = False
            End If

            RefreshStatusBar()
        End If

        Dim prevCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        DisableGraphics()

        Dim strPath As String = ""
        Dim strNewFileName As String = ""
        ' Splits the absolute path into folder and file name; only a non-empty folder becomes the
        ' new working directory.
        ParsePath(strCaptureFile, strPath, strNewFileName)

        If Not strPath = "" Then
            Try
                DirectoryChanged(strPath)
            Catch ex As Exception
                MsgBox("Error Setting Current Path: " & vbNewLine & _
                       vbTab & "Directory=" & strPath & vbNewLine & _
                       vbTab & "FileName=" & strNewFileName & vbNewLine & _
                       vbTab & "AbsoluteCaptureFilePath=" & strCaptureFile & vbNewLine & _
                       vbTab & "RelativeFilePath=" & _strCaptureFile)
                ' Graphics and cursor are restored here because this early return skips the
                ' restore at the end.
                EnableGraphics()
                Cursor.Current = prevCursor
                Return -1
            End Try
        End If

        Dim rc As Integer = Orion_Post_LoadCapture(strCaptureFile, bLoadCal)  'ok if load fails
        ' Messages are suppressed when the caller forces silence or the DLL's quiet mode is
        ' nonzero.
        Dim bSilent As Boolean = bForceSilent OrElse Popups_GetQuietMode() <> 0
        ' When silent, a nonzero rc only suppresses the message; the capture is not recorded
        ' as last loaded and its tracks are not processed.
        If rc <> 0 Then
            If Not bSilent Then MsgBox("Error loading capture." & vbNewLine & _
                   "See status log for more information.")
        Else
            ' Recorded only on a successful load, so a failed load leaves the previous name in
            ' place.
            m_LastLoadedCapture = strCaptureFile
            g_ImportedLegacyPrjFileName = ""
            g_ImportedLegacyTrxFileName = ""

            NewTracksLoaded()

            EventDefPopup.AutoCompileScripts(True)

            If bLoadVC = True Then
                Dim manifest As New CaptureManifest
                manifest.ReadFromDLLPost()
                ' A capture whose manifest names no VC file sets rc to -1 and reports through the
                ' status bar; BeginInvoke queues that update to run later on the UI thread.
                If StrLen(manifest.VCFileName) > 0 Then
                    rc = Post_LoadRawFiles(manifest.VCFileName, 0)  'ok if load fails; just can't roll object
                Else
                    rc = -1
                    BeginInvoke(New MethodInvoker(Sub() SetStatusBarText("Error loading VC files for post. The capture does not contain VC files.", True)))
                End If

                If rc <> 0 AndAlso Not bSilent Then MsgBox("Error loading VC files for capture." & vbNewLine & _
                                  "Check the status log for more information.")
            End If
        End If

        'Force Post Cam List to update
        ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()   'May want to choose same camera that was selected in live
        ' These refreshes and events run even when loading failed, so the GUI reflects whatever
        ' the DLL now holds.
        ctlPostProcessDashBoard.RefreshMe(False)
        RefreshCaption()

        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()

        'Script may have moved stuff
        Model_SelectNone()
        SelectionChanged()    'Update GUI
        ctlCaptureOutline.RefreshMe()           'Just to catch KFR and file name change
        EnableGraphics()

        Cursor.Current = prevCursor

        'Extract any post info from the load capture to show at the end of the session in the splash screen
        SplashScreen.SessionInfo_StorePostInfo()

        Return rc
    End Function

    ''' <summary>
    ''' Returns True once every marker set in the given context has a file name, prompting
    ''' SaveMarkerSetAs for each one that lacks one. With zero marker sets the loop is skipped and
    ''' the result is True.
    ''' </summary>
    Private Function SaveMarkerSetsWithoutFiles(ByVal iCapContext As Integer, Optional ByVal startFolder As String = Nothing) As Boolean
        Dim oldFolder As String = CurDir()
        ' Temporarily changes the working directory so new marker set files start in startFolder;
        ' the Finally block always changes back.
        If Not IsNothing(startFolder) Then ChDir(startFolder)

        Try
            'Save all marker sets without filenames
            Dim numSets As Integer = Orion_GetNumberOfMarkerSets(iCapContext)
            For i As Integer = 0 To numSets - 1
                Dim msName As New StringBuilder(256)
                Dim msFilename As New StringBuilder(MAX_PATH)
                Orion_GetMarkerSetName(iCapContext, i, msName)
                Orion_GetMarkerSetFileName(iCapContext, i, msFilename)

                'Check for .set file
                Dim strName As String = msName.ToString()
                Dim strFilename As String = msFilename.ToString()

                If strFilename.Length = 0 Then
                    'This marker set was either from actual measurement or calibration (they're the only supported reloadable sources)
                    SaveMarkerSetAs(iCapContext, i)

                    ' The file name is queried again after the save prompt; a return of 0 is
                    ' treated as the set still being unsaved, which stops the capture save.
                    Dim rc As Integer = Orion_GetMarkerSetFileName(iCapContext, i, msFilename)

                    If rc = 0 Then
                        MsgBox("MarkerSet " + strName + " not saved. Not saving capture.")
                        Return False
                    End If
                End If
            Next i

        Catch ex As Exception
            'Just so state gets reset
            InternalError("Exception in SaveMarkerSetsWithoutFiles: " + ex.Message)
            Return False

        Finally
            'Clean up
            ChDir(oldFolder)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads a capture into live mode, points the live dashboard at its raw or VC files, and
    ''' switches to live mode if needed; it returns the DLL load result.
    ''' </summary>
    Public Function LoadCaptureLive(ByRef strCaptureFile As String, ByVal bLoadCal As Boolean, Optional ByVal bForceSilent As Boolean = False) As Integer
        ' Loading the setup first disconnects live cameras or clears a raw-file source so the
        ' capture's own setup can replace it.
        If bLoadCal = True Then
            If g_iCollectionSource = SOURCE_E1 Then
                ctlLiveModeDashBoard.Disconnect()
            ElseIf g_iCollectionSource = SOURCE_RAWFILES Then
                ctlLiveModeDashBoard.SetUsingRawFiles("")
            End If
            RefreshStatusBar()
        End If

        Dim prevCursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        DisableGraphics()

        Dim PathName As New StringBuilder(MAX_PATH)
        Filename_GetDirectory(strCaptureFile, PathName)

        Dim strPath As String = PathName.ToString()

        If Not strPath = "" Then
            Try
                DirectoryChanged(strPath)
            Catch ex As Exception
                MsgBox("Error Setting Current Path: " & vbNewLine & _
                       vbTab & "Directory=" & strPath & vbNewLine & _
                       vbTab & "FileName=" & strCaptureFile)
                EnableGraphics()
                Cursor.Current = prevCursor
                Return -1
            End Try
        End If

        Dim rc As Integer = Orion_Live_LoadCapture(strCaptureFile, bLoadCal)
        Dim bSilent As Boolean = bForceSilent OrElse Popups_GetQuietMode() <> 0
        ' A failed load only shows a message; the manifest, dashboards and program mode are still
        ' updated afterwards.
        If rc <> 0 AndAlso Not bSilent Then MsgBox("Error loading capture." & vbNewLine & _
                          "See status log for more information.")

        Dim manifest As New CaptureManifest
        manifest.ReadFromDLLLive()

        ' A manifest file name takes priority as the raw-file source; otherwise the VC file name
        ' is used, and an empty VC name also sets the collection source to none.
        If manifest.ManifestFileName <> ("") Then
            If (manifest.VCFileName = "") Then
                coRTex.Events.RaiseOnCollectionSourceChanged(SOURCE_NONE)
            End If
            ctlLiveModeDashBoard.SetUsingRawFiles(manifest.ManifestFileName)
        Else
            ctlLiveModeDashBoard.SetUsingRawFiles(manifest.VCFileName)
        End If

        EventDefPopup.AutoCompileScripts(True)

        'Force Live Cam Lists to update
        ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        ctlPostProcessDashBoard.RefreshMe(False)
        SettingsPopup.RefreshMe()
        RefreshCaption()

        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()

        EnableGraphics()

        Cursor.Current = prevCursor

        If g_ProgramMode <> LIVEMODE Then
            SetProgramMode(LIVEMODE)
        End If

        ' Raised again after the mode switch so the collection source is none even if
        ' SetProgramMode changed it.
        If manifest.VCFileName = "" Then coRTex.Events.RaiseOnCollectionSourceChanged(SOURCE_NONE)

        RefreshStatusBar()
        RefreshCaption()

        EnableGraphics()

        Return rc
    End Function

    Public Sub mnuMergeCapture_Action()
        CaptureMerger.Show()
    End Sub
    ''' <summary>
    ''' Disposes the designer components container when disposing from code, then lets the base form
    ''' dispose.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

#Region " Data "

    ''' <summary>
    ''' A 16 by 10 grid of flags, indexes 0–15 and 0–9.
    ''' </summary>
    Private m_bWaitingForRedraw(15, 9) As Boolean

    Private bInDoEvents As Boolean = False

    ''' <summary>
    ''' Holds 16 entries, indexes 0 to 15.
    ''' </summary>
    Public DirHistory(0 To 15) As String

    ''' <summary>
    ''' Full absolute path of the last post capture loaded without error by LoadCapture.
    ''' </summary>
    Private m_LastLoadedCapture As String = ""

    Private m_bAutoThresholding As Boolean = False
    Private m_bGSAutoMasking As Boolean = False

#End Region

#Region " Kinetics & Kinematics data cursor graphs "
    Public LastKineticsGraphID As Integer = 0

#End Region

#Region " Graph Data Paint data "
    ''' <summary>
    ''' These indexes start at -1, below any valid zero-based graph or series index.
    ''' </summary>
    Private GraphMouseDown_Graph As Integer = (-1)
    Private GraphMouseDown_Series As Integer = (-1)
    Private GraphDataPaint_Graph As Integer = (-1)
    Private GraphDataPaint_Series As Integer = (-1)
    Private GraphDataPaint_LastMouseX As Integer = (-1)
    Private GraphDataPaint_LastMouseY As Integer = (-1)
#End Region

#Region " 2D & 3D Mouse Drag actions "
    Private m_i2dAction As Integer = ACTION_2D_NONE
    Private m_iAVIAction As Integer = ACTION_AVI_NONE
    Private m_bDoing3dMouseMoveAction As Boolean = False
#End Region

End Class
