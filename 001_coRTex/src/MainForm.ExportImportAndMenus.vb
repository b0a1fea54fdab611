' Handles the main form's File menu exports and imports, plus the plain menu items that open data
' views, tools, help and pane layouts. The TRB and TRC exports each work in two steps: one method
' picks a default file name and shows the save dialog, then hands the chosen path to an overload
' that runs the native export. C3D import marshals a settings structure to unmanaged memory so
' native code can fill it in. The user then edits those settings in a dialog, and ImportC3DFile
' creates a destination folder and performs the import. Trimmed-capture export passes every chosen
' name through CheckTrimName, so a file loaded in Live or Post mode cannot be the target. The
' handlers share DialogSave, DialogOpen, m_MyResult, ExportsDir and the g_ImportedLegacy names, so
' each handler sets every dialog property it relies on before showing the dialog.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Text
Imports CortexTypes

Imports Cortex.CortexDataFile

Imports TTimer = System.Windows.Forms.Timer
Imports System.Threading
Imports Cortex.ExportOptionsForm
Imports Cortex.Actions

Imports System.ComponentModel

Partial Friend Class MainForm
    Inherits SmartForm

#Region " Functions and declarations defined in ExportImportHandlers.vb "



#End Region


#Region " Data that may be shared by the Export and Import partial classes "

#End Region


#Region " Export Handlers "


    ' This is called when "Export TRB..." is selected from the menu
    Public Sub ExportTrb(MergeAllMarkerSets As Boolean)
        ' Any exception raised while building the name or showing the dialog is reported in a
        ' message box and not passed on to the menu caller.
        Try
            Dim strFile As String = g_ImportedLegacyTrxFileName
            ' An empty legacy TRX name means nothing was imported from a legacy file. The default
            ' name then comes from the capture, or from the main marker set when one is set and
            ' merging is off. A merged export ignores the main marker set because it writes all
            ' sets together.
            If strFile.Length = 0 Then
                If MergeAllMarkerSets Then
                    strFile = BuildCaptureExportFileName("trb", True)
                Else
                    'Has main markerset changed?
                    If MMS_IsSet() Then
                        strFile = BuildMainMarkerSetExportDataFileName("trb", True)
                    Else
                        strFile = BuildCaptureExportFileName("trb", True)
                    End If
                End If
            Else
                ' A legacy name that already ends in "trb" is used as is. Any other name goes
                ' through Filename_ReplaceSuffix in a MAX_PATH StringBuilder. EndsWith here is the
                ' .NET string method, so Option Compare Text has no effect on it, and "run.TRB"
                ' does not count as a match.
                If Not strFile.EndsWith("trb") Then
                    Dim sb As New StringBuilder(MAX_PATH)
                    sb.Append(strFile)
                    Filename_ReplaceSuffix(sb, "trb")
                    strFile = sb.ToString()
                End If
            End If

            ' If a name builder returns Nothing, the export ends quietly before any dialog
            ' appears.
            If strFile Is Nothing Then Exit Sub

            DialogSave.Title = My.Resources.strExportTrb
            DialogSave.Filter = "Tracked binary (*.trb)|*.trb"
            DialogSave.FilterIndex = 1
            DialogSave.FileName = strFile
            ' RestoreDirectory set to True puts the process current directory back after the
            ' dialog closes, so CurDir is not moved by browsing.
            DialogSave.InitialDirectory = CurDir()
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True
            DialogSave.AddExtension = True
            Dim ropt As DialogResult = DialogSave.ShowDialog()
            ' Only Cancel stops the export; every other dialog result goes ahead with the chosen
            ' file name.
            If ropt = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                ExportTrb(DialogSave.FileName, MergeAllMarkerSets)
            End If



        Catch ex As Exception
            MessageBox.Show("ToolStripMenuItem_File_SaveTracksAs_Click exception thrown = " + ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Can be called without any dialog. The flag chooses between the merged native export and the
    ''' per-set native export, and a nonzero result from either counts as failure, with details left
    ''' to the status log.
    ''' </summary>
    Public Sub ExportTrb(strFileName As String, MergeAllMarkerSets As Boolean)
        Dim iResult As Integer

        Cursor = Cursors.WaitCursor
        If MergeAllMarkerSets Then
            iResult = LoadedTracks_ExportMergedTrb(strFileName)
        Else
            iResult = LoadedTracks_ExportTrb(strFileName)
        End If
        Cursor = Cursors.Default

        If iResult <> 0 Then
            MsgBox("Exporting the tracks file failed." + ControlChars.NewLine + "See status log for more information.")
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the TRB export, but uses the "trc" suffix, the ASCII filter and
    ''' the TRC native exports.
    ''' </summary>
    Public Sub ExportTrc(MergeAllMarkerSets As Boolean)
        Try
            Dim strFile As String = g_ImportedLegacyTrxFileName
            If strFile.Length = 0 Then
                If MergeAllMarkerSets Then
                    strFile = BuildCaptureExportFileName("trc", True)
                Else
                    'Has main markerset changed?
                    If MMS_IsSet() Then
                        strFile = BuildMainMarkerSetExportDataFileName("trc", True)
                    Else
                        strFile = BuildCaptureExportFileName("trc", True)
                    End If
                End If
            Else
                ' A legacy name such as "walk.trx" does not end in "trc", so it is rewritten
                ' through Filename_ReplaceSuffix before being offered in the dialog.
                If Not strFile.EndsWith("trc") Then
                    Dim sb As New StringBuilder(MAX_PATH)
                    sb.Append(strFile)
                    Filename_ReplaceSuffix(sb, "trc")
                    strFile = sb.ToString()
                End If
            End If

            If strFile Is Nothing Then Exit Sub

            DialogSave.Title = My.Resources.strExportTrc
            DialogSave.Filter = "Tracked Ascii (*.trc)|*.trc"
            DialogSave.FilterIndex = 1
            DialogSave.FileName = strFile
            DialogSave.InitialDirectory = CurDir()
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True
            DialogSave.AddExtension = True
            Dim ropt As DialogResult = DialogSave.ShowDialog()
            If ropt = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                ExportTrc(DialogSave.FileName, MergeAllMarkerSets)
            End If

        Catch ex As Exception
            MessageBox.Show("ToolStripMenuItem_File_SaveTracksAs_Click exception thrown = " + ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' A nonzero result from LoadedTracks_ExportMergedTrc or LoadedTracks_ExportTrc is treated as
    ''' failure; zero means success.
    ''' </summary>
    Public Sub ExportTrc(strFileName As String, MergeAllMarkerSets As Boolean)
        Dim iResult As Integer

        Cursor = Cursors.WaitCursor
        If MergeAllMarkerSets Then
            iResult = LoadedTracks_ExportMergedTrc(strFileName)
        Else
            iResult = LoadedTracks_ExportTrc(strFileName)
        End If
        Cursor = Cursors.Default

        If iResult <> 0 Then
            MsgBox("Exporting the tracks file failed." + ControlChars.NewLine + "See status log for more information.")
        End If
    End Sub

    ''' <summary>
    ''' The rotation order and base-position option are set before Post_SaveHtr runs, so the save
    ''' sees both settings. bBasePosition is passed to the save call itself.
    ''' </summary>
    Public Sub ExportHtr(iRotationOrder As Integer, iBasePosition As Integer, _
        bBasePosition As Boolean, strFileName As String)
        Post_SaveHtr_SetRotationOrder(iRotationOrder)
        Post_SaveHtr_SetBasePositionOption(iBasePosition)
        Post_SaveHtr(strFileName, bBasePosition)
    End Sub

#End Region

#Region " Export / Import menu item handlers "


    ''' <summary>
    ''' The default name is built from the capture with the "forces" suffix. After a successful
    ''' write, the folder of the chosen file becomes ExportsDir, so the next export that uses the
    ''' export-directory option starts there.
    ''' </summary>
    Private Sub ToolStripMenuItem_File_Export_Forces_file_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem_File_Export_Forces_file.Click
        Try

            Dim FileName As String = BuildCaptureExportFileName("forces", True)
            DialogSave.Title = My.Resources.strExportForcesFile
            DialogSave.Filter = "Forces Files (*.forces)|*.forces"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".forces"
            DialogSave.FileName = FileName
            ' With the export-directory option on, the dialog opens in the last export folder;
            ' otherwise it opens in the process current directory.
            If ExportOptionsForm.m_Options.bUseExportDir Then
                DialogSave.InitialDirectory = ExportsDir
            Else
                DialogSave.InitialDirectory = CurDir()
            End If
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True
            m_MyResult = DialogSave.ShowDialog()
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then Exit Sub

            Export_Forces_File(DialogSave.FileName)

            ' Filename_GetDirectory fills a MAX_PATH builder with the folder part of the saved
            ' path.
            Dim sbExportsDir As New StringBuilder(MAX_PATH)
            Filename_GetDirectory(DialogSave.FileName, sbExportsDir)
            ExportsDir = sbExportsDir.ToString()


        Catch ex As Exception
            MessageBox.Show("Export Forces exception thrown = " + ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Import runs in three stages: pick a C3D file, let native code read the file's details into
    ''' the import settings, then let the user adjust those settings before importing.
    ''' </summary>
    Private Sub ToolStripMenuItem_File_Import_c3d_file_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem_File_Import_c3d_file.Click

        DialogOpen.Title = My.Resources.strImportC3DFile
        DialogOpen.Filter = "C3D Files|*.c3d"
        DialogOpen.FilterIndex = 1
        DialogOpen.DefaultExt = ".c3d"
        DialogOpen.FileName = ""
        DialogOpen.InitialDirectory = CurDir()
        DialogOpen.CheckFileExists = True
        DialogOpen.CheckPathExists = True
        DialogOpen.RestoreDirectory = False
        m_MyResult = DialogOpen.ShowDialog()
        If m_MyResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The settings structure is copied into an unmanaged HGlobal block because the native call
        ' takes a pointer that it writes through.
        Dim TempImportData As DataTypes.structC3DImportData = C3DImportDialog.ImportData
        Dim size As Integer = Marshal.SizeOf(Of DataTypes.structC3DImportData)(TempImportData)
        Dim pTempImportData As IntPtr = Marshal.AllocHGlobal(size)
        Marshal.StructureToPtr(Of DataTypes.structC3DImportData)(TempImportData, pTempImportData, True)

        Dim hr As Integer
        Cursor = Cursors.WaitCursor
        hr = C3D_GetInfoForImportDialog(DialogOpen.FileName, pTempImportData)
        Cursor = Cursors.Default
        ' The block is read back into the managed structure before the hr check, so the values
        ' filled in by native code are kept and the block is freed on both success and failure.
        TempImportData = CType(Marshal.PtrToStructure(pTempImportData, GetType(DataTypes.structC3DImportData)), DataTypes.structC3DImportData)
        Marshal.FreeHGlobal(pTempImportData)
        If hr <> 0 Then
            MsgBox("C3D import failed. See status log for more information.")
            Exit Sub
        End If

        ' The filled structure becomes the dialog's starting values; cancelling the dialog
        ' abandons the import.
        C3DImportDialog.ImportData = TempImportData
        m_MyResult = C3DImportDialog.LoadOrPopDialog()
        If (m_MyResult = Windows.Forms.DialogResult.Cancel) Then Exit Sub

        ' The import uses the settings as edited in the dialog. ImportC3DFile shows its own error
        ' messages, so its return value is not checked here.
        ImportC3DFile(DialogOpen.FileName, C3DImportDialog.ImportData)


    End Sub

    ''' <summary>
    ''' Writes the capture into a new folder beside the source file. For example, "D:\data\run1.c3d"
    ''' with product name P gives the folder "D:\data\run1_P\" and the file "run1.cap". Returns 0 on
    ''' success and -1 when the native import or any managed step fails.
    ''' </summary>
    Friend Function ImportC3DFile(FileName As String, _
        ImportData As DataTypes.structC3DImportData) As Integer

        Dim hr As Integer

        Cursor = Cursors.WaitCursor
        Try
            Dim LegacySourceFolder As String
            Dim DestinationFolder As String
            Dim DestinationFile As String


            LegacySourceFolder = System.IO.Path.GetFileNameWithoutExtension(FileName)
            DestinationFolder = System.IO.Path.GetDirectoryName(FileName) & "\" & LegacySourceFolder & "_" & My.Application.Info.ProductName & "\"
            DestinationFile = LegacySourceFolder & ".cap"

            ' The folder is created if it is missing. An existing folder is reused, and the
            ' capture file is written into it.
            If System.IO.Directory.Exists(DestinationFolder) = False Then
                System.IO.Directory.CreateDirectory(DestinationFolder)
            End If

            ' The form is notified of the destination folder before the import runs.
            DirectoryChanged(DestinationFolder)


            ' The import settings are marshalled to unmanaged memory in the same way as the
            ' earlier info call, and freed right after C3D_DoImport returns.
            Dim size As Integer = Marshal.SizeOf(Of DataTypes.structC3DImportData)(ImportData)
            Dim ImportDataPtr As IntPtr = Marshal.AllocHGlobal(size)
            Marshal.StructureToPtr(Of DataTypes.structC3DImportData)(ImportData, ImportDataPtr, True)

            Dim strT As String
            strT = "Loading " & FileName & "..."
            SetStatusBarText(strT, True)
            hr = C3D_DoImport(FileName, DestinationFolder & DestinationFile, ImportDataPtr)
            Marshal.FreeHGlobal(ImportDataPtr)
            ' Here success means any hr that is not negative, unlike the other native calls in
            ' this file, which test for zero.
            If hr >= 0 Then
                ' Both capture and main-marker-set listeners are raised before the caption, track
                ' and display refreshes run.
                coRTex.Events.RaiseOnCaptureChanged()
                coRTex.Events.RaiseOnMainMarkerSetChanged()

                RefreshCaption()
                NewTracksLoaded()
                MainDisplay_RequestRedraw(-1)
            Else
                MsgBox("C3D import failed. See status log for more information.")
                Return -1
            End If

        Catch ex As System.Exception
            ' Err.Description reflects the exception just caught, so the message shows its text.
            MsgBox("Cortex encountered an error while loading " & FileName & ".  " & Err.Description)
            Return -1
        Finally
            ' The Finally block resets the cursor on every path, including both early Return -1
            ' exits.
            Cursor = Cursors.Default
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Menu exports pass False, so only the non-merged TRB export is reachable from this item.
    ''' </summary>
    Private Sub mnuExportTRB_Click(sender As Object, e As EventArgs) Handles mnuExportTRB.Click
        ExportTrb(False)
    End Sub

    Private Sub mnuExportTRC_Click(sender As Object, e As EventArgs) Handles mnuExportTRC.Click
        ExportTrc(False)
    End Sub

    ''' <summary>
    ''' Refuses to run when no Post capture is loaded. The default name places a capture-based "c3d"
    ''' file in the current directory.
    ''' </summary>
    Private Sub ToolStripMenuItem_file_Export_c3d_file_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_file_Export_c3d_file.Click
        If Orion_Post_CaptureIsLoaded() = 0 Then
            MsgBox("No capture loaded")
            Exit Sub
        End If
        C3DExportDialog.FileName = CurDir() & System.IO.Path.DirectorySeparatorChar & BuildCaptureExportFileName("c3d", True)
        Dim OldDirectory As String = CurDir()

        Try
            ' The dialog can be shown several times. It reopens only when the capture has more
            ' than one marker set, no label prefix is chosen, and the user answers Yes.
            Do
                m_MyResult = C3DExportDialog.LoadOrPop(Me)
                If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                    ' The current directory is restored on cancel and again after the loop,
                    ' because the export dialog can change it.
                    Environment.CurrentDirectory = OldDirectory
                    Exit Sub
                Else
                    ' For example, with 2 marker sets and prefix NONE the question appears. Yes
                    ' reopens the dialog via Continue Do; No falls through to Exit Do and exports
                    ' without a prefix.
                    If (Orion_GetNumberOfMarkerSets(CAP_POST) > 1) AndAlso (C3DExportDialog.LabelPrefixOption = LabelPrefixEnum.CORTEX_C3D_PREFIX_NONE) Then
                        Dim Response As DialogResult
                        Response = MsgBox("In order for the MarkerSets in this capture to remain separated you must select a Marker Name prefix option. Do you want to do this now?", MsgBoxStyle.YesNo, "Do you want to select a prefix option?")
                        If Response = Windows.Forms.DialogResult.Yes Then
                            Continue Do
                        End If
                    End If
                    Exit Do
                End If
            Loop

            Environment.CurrentDirectory = OldDirectory
            ' Every option chosen in the dialog goes to the native export; a nonzero result is
            ' reported as failure.
            Cursor.Current = Cursors.WaitCursor
            Dim iResult As Integer = Export_C3D_File(C3DExportDialog.FileName, _
                                                    C3DExportDialog.LongNamesOption, _
                                                    C3DExportDialog.LabelPrefixOption, _
                                                    C3DExportDialog.DescPrefixOption, _
                                                    C3DExportDialog.GetExportFlags(), _
                                                    C3DExportDialog.UnnamedOption, _
                                                    C3DExportDialog.TimecodeOption, _
                                                    C3DExportDialog.VirtualOption)
            Cursor.Current = Cursors.Default
            If iResult <> 0 Then
                MsgBox("C3D export failed")
            End If

        Catch ex As Exception
            MessageBox.Show("Export C3D menu item exception = " + ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Needs a video file in the live manifest. The default name is that video file's name with the
    ''' suffix changed to "crc", reduced to the bare file name so the dialog's InitialDirectory
    ''' chooses the folder.
    ''' </summary>
    Private Sub ToolStripMenuItem_File_Export_crc_file_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_Export_crc_file.Click

        Dim buf As New StringBuilder()
        Dim buf2 As New StringBuilder(256)
        Dim buf3 As New StringBuilder(256)

        Dim FileName As String
        Dim iFilterIndex As Short
        Dim Manifest As New CaptureManifest()

        Manifest.ReadFromDLLLive()
        ' Under Option Compare Text this is a plain empty-string test on the manifest's video file
        ' name.
        If Manifest.VCFileName = "" Then
            MsgBox("No video files loaded")
            Exit Sub
        End If

        buf.Append(Manifest.VCFileName)
        Filename_ReplaceSuffix(buf, "crc")
        Filename_GetName(buf.ToString(), buf2)

        DialogSave.Title = "Export CRC File"
        DialogSave.Filter = "Lens Corrected Centroid Files (*.crc)|*.crc|Raw Centroid Files (*.crc)|*.crc"
        DialogSave.FilterIndex = 1
        DialogSave.DefaultExt = ".crc"
        DialogSave.FileName = buf2.ToString()
        If ExportOptionsForm.m_Options.bUseExportDir Then
            DialogSave.InitialDirectory = ExportsDir
        Else
            DialogSave.InitialDirectory = CurDir()
        End If
        DialogSave.OverwritePrompt = True
        ' Unlike the other save dialogs here, RestoreDirectory is False, so browsing in this
        ' dialog can change the process current directory.
        DialogSave.RestoreDirectory = False

        m_MyResult = DialogSave.ShowDialog()
        If m_MyResult = Windows.Forms.DialogResult.Cancel Then Exit Sub


        FileName = DialogSave.FileName
        ' The dialog's FilterIndex counts from 1. Filter 1, lens corrected, maps to flag 1; filter
        ' 2, raw, maps to flag 0.
        If DialogSave.FilterIndex = 1 Then
            iFilterIndex = 1
        Else
            iFilterIndex = 0
        End If
        ExportCentroidData(FileName, iFilterIndex)

        'save current working directory as exports directory
        Filename_GetDirectory(FileName, buf3)
        ExportsDir = buf3.ToString()

    End Sub
    ''' <summary>
    ''' The starting name comes from the Post capture. An imported legacy TRX, or no Post capture at
    ''' all, switches to the legacy base name plus "cap". The name then gets a "Trimmed_" prefix in
    ''' the same folder, so "C:\caps\run1.cap" becomes "C:\caps\Trimmed_run1.cap".
    ''' </summary>
    Public Sub ExportTrimmedCapture()
        Dim buf As New StringBuilder(256)
        Dim strFileToTrim As String
        Dim hr, iFilterIndex As Integer
        Dim buf2 As New StringBuilder(256)

        Try
            Orion_GetCaptureFilename(CAP_POST, buf)
            strFileToTrim = buf.ToString()
            If (strFileToTrim.Length() = 0) OrElse (g_ImportedLegacyTrxFileName.Length() <> 0) Then
                strFileToTrim = BuildImportedBaseFileName(g_ImportedLegacyTrxFileName) & "cap"
            End If

            ' FileInfo throws on an empty or invalid path, and the outer Catch reports that.
            Dim fi As New System.IO.FileInfo(strFileToTrim)
            strFileToTrim = fi.Directory.FullName & System.IO.Path.DirectorySeparatorChar & "Trimmed_" & fi.Name

            ' Only the file name part goes into the dialog; the folder comes from
            ' InitialDirectory.
            Filename_GetName(strFileToTrim.ToString(), buf2)

            DialogSave.Filter = "Capture(.cap) Files|*.cap"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".cap"
            DialogSave.Title = My.Resources.strExportTrimmedCapture
            DialogSave.FileName = buf2.ToString()
            If ExportOptionsForm.m_Options.bUseExportDir Then
                DialogSave.InitialDirectory = ExportsDir
            Else
                DialogSave.InitialDirectory = CurDir()
            End If
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True

' The dialog reopens until the user cancels or picks a name that CheckTrimName accepts.
' CheckTrimName shows its own reason for each rejection.
Get_Trim_FileName:
            m_MyResult = DialogSave.ShowDialog()
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If CheckTrimName(DialogSave.FileName) = False Then GoTo Get_Trim_FileName

            ' When only selected frames are saved, a nonzero result from the selected-frames check
            ' is shown to the user, and the export still goes ahead.
            If ExportOptionsForm.m_Options.bSaveAllFrames = False Then
                Dim bWarning As Integer
                bWarning = Export_GetSelectedFramesWarning()
                If bWarning <> 0 Then
                    MessageBox.Show("Export_GetSelectedFramesWarning probs return value = " + bWarning.ToString())
                End If
            End If

            strFileToTrim = DialogSave.FileName
            hr = ExportTrimmedCapture(strFileToTrim)

            If hr <> 0 Then
                MsgBox("Error exporting capture")
            End If

            ' Both legacy names are cleared after the attempt, whatever hr is, so later TRB and
            ' TRC defaults come from capture names.
            g_ImportedLegacyPrjFileName = ""
            g_ImportedLegacyTrxFileName = ""

            Dim exportsDirBuffer As New StringBuilder(256)
            ' The value returned by Filename_GetDirectory is used as a character count, and
            ' Strings.Left cuts the buffer to that length before storing ExportsDir.
            iFilterIndex = Filename_GetDirectory(strFileToTrim, exportsDirBuffer)
            ExportsDir = Strings.Left(exportsDirBuffer.ToString(), iFilterIndex)

            ' The trimmed capture is loaded automatically only when the export returned zero and
            ' the AutoLoad option is set.
            If hr = 0 AndAlso CBool(ExportOptionsForm.AutoLoad) Then
                LoadCapture(strFileToTrim, False, False, False)
            End If

        Catch ex As Exception
            MessageBox.Show("ExportTrimmedCapture exception = " + ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Checks the name again so that callers who skip the dialog are still refused. Returns -1 for
    ''' a rejected name, otherwise the native trim result. The quick-files list is refreshed after
    ''' every trim attempt.
    ''' </summary>
    Public Function ExportTrimmedCapture(strCapFileName As String) As Integer
        Dim hr As Integer

        If Not CheckTrimName(strCapFileName) Then Return -1

        Cursor = Cursors.WaitCursor
        hr = Orion_Post_TrimCapture(strCapFileName, ExportOptionsForm.m_Options)
        frmQuickFiles.RefreshMe()
        Cursor = Cursors.Default

        Return hr
    End Function


    ''' <summary>
    ''' Compares absolute paths with the Live and Post capture names. Option Compare Text makes the
    ''' = comparison ignore case, so "C:\A\run.cap" matches "c:\a\RUN.cap". A mode with no capture
    ''' loaded, meaning an empty name, is never treated as a clash.
    ''' </summary>
    Public Function CheckTrimName(fileName As String) As Boolean
        Dim absNewFileName As String = MakeAbsolute(fileName)
        Dim strFilename As New StringBuilder(MAX_PATH)
        Orion_GetCaptureFilename(CAP_LIVE, strFilename)
        Dim absLiveFilename As String = MakeAbsolute(strFilename.ToString())
        Orion_GetCaptureFilename(CAP_POST, strFilename)
        Dim absPostFilename As String = MakeAbsolute(strFilename.ToString())

        Dim result As Boolean = (StrLen(absLiveFilename) > 0) AndAlso (absNewFileName = absLiveFilename)

        ' The Live check runs first, so a name that matches both captures reports the Live-mode
        ' message.
        If result Then
            MsgBox("Error: The file name selected for export is the same as the capture loaded in Live Mode. Select a different capture name.")
            Return False
        End If

        result = (StrLen(absPostFilename) > 0) AndAlso (absNewFileName = absPostFilename)
        If result Then
            MsgBox("Error: The file name selected for export is the same as the capture loaded in Post Processing. Select a different capture name.")
            Return False
        End If
        Return True
    End Function


#End Region

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs)
        Dim tsi As ToolStripItem
        ' Every item is made visible first, then File is hidden when the menu opens over a Label,
        ' so a File item hidden on one opening does not stay hidden on the next.
        For Each tsi In ContextMenuStripPostEdit.Items
            tsi.Visible = True
            ToolStripMenuItem_PostEdit_Show.Visible = True
        Next
        If TypeOf ContextMenuStripPostEdit.SourceControl Is Label Then FileToolStripMenuItem.Visible = False
    End Sub

#Region " Menu item handlers "

#Region " Menu item handlers for the Data Views menu "

    ''' <summary>
    ''' Each Data Views item hands off to its matching Action_ routine, which does all the work of
    ''' showing the view.
    ''' </summary>
    Private Sub ToolStripMenuItem3DDisplay_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_3D_Display.Click
        Action_3DPerspectiveDataView()
    End Sub

    Private Sub ContextMenuStripPostEdit_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStripPostEdit.Opening

    End Sub

    Private Sub ContextMenuStrip_XYZ_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip_XYZ.Opening

    End Sub

    Private Sub AnalogGraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_AnalogDisplay.Click
        Action_AnalogDataView()
    End Sub


    Private Sub ShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_PostEdit_Show.Click
        ' Shows the 3D popup, passing Nothing as its argument.
        frm3DPopup.LoadOrPop(Nothing)
    End Sub

    Private Sub XYZGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_XYZGraph.Click
        Action_XYZDataView()
    End Sub

    Private Sub ToolStripMenuItem_DataViews_SkeletonGraphs_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_SkeletonGraphs.Click
        Action_HTRDataView()
    End Sub

    Private Sub ToolStripMenuItem_DataViews_PresentationGraphs_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_PresentationGraphs.Click
        Action_PresentationDataView()
    End Sub

    Private Sub AnalysisGraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_AnalysisGraphs.Click
        Action_AnalysisDataView()
    End Sub


    Private Sub DocViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_DocView.Click
        Action_DocDataView()
    End Sub

    Private Sub WebViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_WebView.Click
        Action_WebDataView()
    End Sub


    Private Sub EnptyViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_EmptyView.Click
        Action_EmptyDataView()
    End Sub

    Private Sub SkyFeedbackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SkyFeedbackToolStripMenuItem.Click
        Action_SkyDataView()
    End Sub

    Private Sub AsyncDeviceGraphsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsyncDeviceGraphsToolStripMenuItem.Click
        Action_AsyncDeviceDataView()
    End Sub


#End Region

#Region " Menu item handlers for the Tools menu "

    ''' <summary>
    ''' The Tools menu items each open their panel through the matching Action_Popup routine.
    ''' </summary>
    Private Sub ForcePlateForcesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_ForcePlateForces.Click
        Action_PopupForcePlateForces()
    End Sub


    Private Sub VirtualMarkerDefinitionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_VirtualMarkerDefinitions.Click
        Action_PopupVMDef()
    End Sub

    Private Sub ColorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_Colors.Click
        Action_PopupColors()
    End Sub


    Private Sub HotKeysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_HotKeys.Click
        Action_PopupHotKeys()
    End Sub

#End Region

#Region " Menu item handlers for the Help menu "

    Private Sub HintsAndTipsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help_Mouse.Click
        ' Opens the help panel with the mouse-controls resource text under the key
        ' "MouseControls".
        PanelHelp.LoadOrPop(My.Resources.strMouseControls, "MouseControls")
    End Sub

#End Region

#Region " Menu item handlers for the File menu "


    Private Sub AboutMACFSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help_AboutMACFS.Click
        ' The About form is shown modally, so the main form waits until it is closed.
        frmAbout.ShowDialog()
    End Sub


    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_Exit.Click
        ' Close starts the form's normal closing sequence, not an immediate exit.
        Close()
    End Sub

#End Region

#Region " Post Processing menu item handlers "

    Private Sub TimeLinesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_TimeLines.Click
        Action_PopupTimeLines()
    End Sub

    Private Sub NewSubjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_NewSubject.Click
        Action_PopupNewSubject()
    End Sub

    Private Sub ReplaceLoadedAnalogChannelNamesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames.Click
        ' Replaces the names of the loaded analog channels through LoadedAnalog_ReplaceNames.
        LoadedAnalog_ReplaceNames()
    End Sub

#End Region

#Region " Help menu item handlers "

    Private Sub PanelHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_PanelHelp.Click
        ' With no arguments, the help panel opens without a specific topic.
        PanelHelp.LoadOrPop()
    End Sub


    Private Sub OnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_OnLine_Manual.Click
        ' Both manual items pass a PDF file name to PdfHelp, which opens it.
        PdfHelp("Cortex.pdf")
    End Sub

    Private Sub QuickStartGuideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuickStartGuideToolStripMenuItem.Click
        PdfHelp("QuickStart.pdf")
    End Sub

#End Region

#End Region

#Region " Remnants of code for handling the old options dialog "
    Private Sub mnuTrimCaptureWithOptions_Click(sender As Object, e As EventArgs) Handles mnuTrimCaptureWithOptions.Click
        ' Opens the export options form. Its m_Options are read later by the trim, forces and CRC
        ' exports.
        ExportOptionsForm.LoadOrPop(Nothing)
    End Sub


    Private Sub ToolStripMenuItemShowCameraField_Of_View_Click(sender As Object, e As EventArgs)
        ' The check mark is flipped first so the layout manager stores the new state under TYPE_3D
        ' in the "UI" category. The camera and marker toggles below follow the same order.
        ThreeDPopup_ShowFieldOfView.Checked = Not ThreeDPopup_ShowFieldOfView.Checked
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowCameraFieldOfView", ThreeDPopup_ShowFieldOfView.Checked, "UI")
    End Sub


    Private Sub ToolStripMenuItemShowCameras_Click(sender As Object, e As EventArgs)
        ThreeDPopup_ShowCameras.Checked = Not ThreeDPopup_ShowCameras.Checked
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowCameras", ThreeDPopup_ShowCameras.Checked, "UI")
    End Sub


    Private Sub ToolStripMenuItemShowMarker_Click(sender As Object, e As EventArgs)
        ThreeDPopup_Identified.Checked = Not ThreeDPopup_Identified.Checked
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowMarkers", ThreeDPopup_Identified.Checked, "UI")
    End Sub
#End Region

#Region " Pop up menu and de factor menu items for most data views "

#Region " Menu item handlers for the Data Views menu "

    Private Sub ToolStripMenuTwoD_Display_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_2D_Display.Click
        Action_2DDataView()
    End Sub

    Private Sub ToolStripMenuColorVideo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Dataviews_ColorVideo.Click
        Action_VideoDataView()
    End Sub

#End Region

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1_Layouts_Panes_Top_Bottom.Click
        ' Each layout item passes a PaneConfiguration value to the graphics control, with Nothing
        ' and 0 as the remaining arguments.
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
    End Sub

    Private Sub PaneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_Pane.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SinglePane, Nothing, 0)
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_Panes_Left_Right.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.LeftRight, Nothing, 0)
    End Sub

    Private Sub PanesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_Split_Top.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SplitTop, Nothing, 0)
    End Sub

    Private Sub PanesSplitBottomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_PanesSplitBottom.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SplitBottom, Nothing, 0)
    End Sub

    Private Sub PanesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layout_Panes_Split_Left.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SplitLeft, Nothing, 0)
    End Sub

    Private Sub PanesSplitRightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_PanesSplitRight.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SplitRight, Nothing, 0)
    End Sub

    Private Sub PanesToolStripMenuItem4Panes_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_4Panes.Click
        GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.FourPanes, Nothing, 0)
    End Sub

#End Region


#Region " Property declarations and fields declarations "

#End Region


End Class
