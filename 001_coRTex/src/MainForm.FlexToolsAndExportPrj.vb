' Menu handlers on the main form let the user pick a calibration, analog setup or HTR file through
' the shared open dialog, hand the chosen path to a loader, and then refresh the views that depend
' on it. Project export uses two overloads. The first chooses a default file name, shows the save
' dialog and passes the confirmed path to the second. The second runs either a merged export or a
' plain save and reports a non-zero result. The open and save dialogs and m_MyResult are
' form-level state shared by these handlers, so each handler sets the title, filter, file name and
' directory again before showing a dialog.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Class MainForm
    Inherits coRTex.SmartForm

    Private WithEvents ToolStripMenuItem_File_AppendToFBX As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PanelHelp_Post_Button As System.Windows.Forms.Button

#Region " Event handlers for Flex Tools "

    Private Sub ToolStripMenuItem_Tools_MassModelEditor_Click _
    (ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ToolStripMenuItem_Tools_MassModelEditor.Click

        Actions.Action_PopupMassModelEditor()
        ' This runs after the editor action returns, so the quick-file panel is refreshed once the
        ' editing is done.
        frmQuickFiles.RefreshMe()

    End Sub

    Private Sub ToolStripMenuItem_File_LoadCalibration_Click _
    (ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ToolStripMenuItem_File_LoadCalibration.Click

        Try

            ' Load calibration file.
            DialogOpen.Title = My.Resources.strLoadCameraSetup
            DialogOpen.Filter = "Calibration Files|*.prj;*.cal"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".prj"
            ' Clearing the name stops the shared dialog from offering the file picked by an
            ' earlier handler.
            DialogOpen.FileName = ""
            ' The dialog starts in the process's current directory. RestoreDirectory puts that
            ' directory back after the dialog closes, so browsing does not change what CurDir
            ' returns to later dialogs.
            DialogOpen.InitialDirectory = CurDir()
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True
            DialogOpen.RestoreDirectory = True

            m_MyResult = DialogOpen.ShowDialog()
            ' Only Cancel aborts. Any other dialog result goes on to load the selected file.
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            LoadThisCameraSetup(DialogOpen.FileName)

        Catch ex As Exception
            ' Exceptions from the dialog or the loader are shown with full details instead of
            ' leaving the click handler.
            MsgBox("Error in LoadCalibration" + ex.ToString)
        End Try

    End Sub

    Private Sub ToolStripMenuItem_File_LoadAnalogSetup_Click _
    (ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ToolStripMenuItem_File_LoadAnalogSetup.Click

        Try

            DialogOpen.Title = My.Resources.strLoadAnalogSetup
            DialogOpen.Filter = "Analog Setup Files|*.prj;*.cal"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".prj"
            DialogOpen.FileName = ""
            DialogOpen.InitialDirectory = CurDir()
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True
            DialogOpen.RestoreDirectory = True

            m_MyResult = DialogOpen.ShowDialog()

            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            AnalogSetup_Load(DialogOpen.FileName)
            ' The panel, status bar and graphs are refreshed only after AnalogSetup_Load, so they
            ' show the newly loaded setup.
            ctlAnalogPanel.RefreshMe()
            RefreshStatusBar()

            If (GraphicsControl.DataTypeIsDisplayed(TYPE_ANALOG)) Then
                AnalogGraphs_Redraw()
            End If

            ' For any raw-data source other than SOURCE_E1, the live dashboard is disconnected
            ' once a new analog setup has been loaded.
            If (RawData_GetSource() <> SOURCE_E1) Then
                ctlLiveModeDashBoard.Disconnect()
            End If

            RedrawGraphics(0, 0)

        Catch ex As Exception
            MsgBox("Error in LoadAnalogSetup" + ex.ToString)
        End Try

    End Sub

    Private Sub CreateSkeletonFromHtrFileToolStripMenuItem_Click _
    (ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ToolStripMenuItem_File_CreateSkeletonFromHtrFile.Click

        ImportSkeletonFromHtrFile(True)

    End Sub

    Private Sub UpdateSkeletonFromHTRFileToolStripMenuItem_Click _
    (ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles UpdateSkeletonFromHTRFileToolStripMenuItem.Click

        ImportSkeletonFromHtrFile(False)

    End Sub

    ''' <summary>
    ''' When bCreateNew is True, a skeleton is created from the HTR file. When it is False, the
    ''' existing one is updated from it. Both menu items share the dialog and error handling here.
    ''' </summary>
    Private Sub ImportSkeletonFromHtrFile(ByVal bCreateNew As Boolean)

        Try

            DialogOpen.Title = My.Resources.strConvertHTRFile
            DialogOpen.Filter = "HTR Files|*.htr"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".htr"
            DialogOpen.FileName = ""
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True
            DialogOpen.RestoreDirectory = True
            DialogOpen.InitialDirectory = CurDir()

            m_MyResult = DialogOpen.ShowDialog()
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            If (bCreateNew) Then
                Calcium_CreateFromHTRFile(DialogOpen.FileName)
            Else
                Calcium_UpdateFromHTRFile(DialogOpen.FileName)
            End If

            Me.Cursor = Windows.Forms.Cursors.Default

        Catch ex As Exception
            ' The cursor is reset on the error path too, so the wait cursor does not stay on after
            ' a failed import. The message leaves out the exception details.
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show("Errror in CreateSkeletonFromHtrFile")
        End Try


    End Sub

    Private Sub CreateSimmOrthotrakSkeleton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
    Handles ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton.Click
        CreateOrthotrakModelForm.LoadOrPop(Nothing)
    End Sub

#End Region

#Region "Common function"

    ''' <summary>
    ''' The default name reuses g_ImportedLegacyPrjFileName when it is non-empty. Otherwise a merged
    ''' export gets the capture name, and an unmerged one gets the main-marker-set name if
    ''' MMS_IsSet, else the capture name. For example, with no legacy name, MergeAllMarkerSets False
    ''' and MMS_IsSet True, BuildMainMarkerSetExportPrjFileName supplies the name.
    ''' </summary>
    Public Overloads Sub ExportPrj(ByVal MergeAllMarkerSets As Boolean)

        Try

            Dim sFileName As String = g_ImportedLegacyPrjFileName
            If (sFileName.Length = 0) Then

                If (MergeAllMarkerSets = True) Then
                    sFileName = BuildCaptureExportFileName("prj", True)
                ElseIf (MMS_IsSet()) Then
                    sFileName = BuildMainMarkerSetExportPrjFileName("prj", True)
                Else
                    sFileName = BuildCaptureExportFileName("prj", True)
                End If

            End If
            ' A name builder returning Nothing ends the export silently, without showing the save
            ' dialog.
            If sFileName Is Nothing Then
                Return
            End If

            Dim strCurDir As String = CurDir()

            DialogSave.Title = "Export Project File"
            DialogSave.Filter = "Project Files (*.prj)|*.prj"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".prj"
            DialogSave.FileName = sFileName
            DialogSave.InitialDirectory = strCurDir
            DialogSave.RestoreDirectory = True
            ' AddExtension appends .prj when the user types a name without an extension.
            DialogSave.AddExtension = True

            m_MyResult = DialogSave.ShowDialog()
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ExportPrj(DialogSave.FileName, MergeAllMarkerSets)

        Catch ex As Exception
            MessageBox.Show("SaveProjectAsToolStripMenuItem exception thrown = " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Writes to the path as given and has no Try block, so exceptions go to the caller. Any
    ''' non-zero result from either export routine counts as failure and points the user to the
    ''' status log.
    ''' </summary>
    Public Overloads Sub ExportPrj(ByVal strFileName As String, ByVal MergeAllMarkerSets As Boolean)

        Dim iResult As Integer

        If (MergeAllMarkerSets) Then
            iResult = Project_ExportedMergedFile(strFileName)
        Else
            iResult = Project_Save(strFileName)
        End If

        If iResult <> 0 Then
            MsgBox("Exporting the project file failed." + ChrW(13) + ChrW(10) + _
                "See status log for more information.", MsgBoxStyle.OkOnly)
        End If

    End Sub

#End Region

End Class
