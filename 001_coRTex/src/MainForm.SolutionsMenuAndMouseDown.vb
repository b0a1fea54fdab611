' Handles the main form's menu commands and mouse input for the 3D view. Most menu handlers open a
' popup or switch the UI to one named application, and the event-definition loader and the
' async-data export put a file dialog in front of the real work. Mouse-down clicks in the 3D view
' are offered first to visible popups, then to the gizmo manager, and only then to nearest-object
' picking and selection updates. The shared state is g_ProgramMode, which chooses between the live
' and post-process tab sets, and the flags bUserIsAdjustingSelectedFrameRange and thisX, which
' drive the range-stretch loop. The frame-snap helpers map a frame near either end of a range onto
' that end.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Text
Imports ExtensionMethods.ControlExtensions
Imports DevComponents.DotNetBar
Imports System.Net.Sockets
Imports DataTypes
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.WindowsAPICodePack
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports CortexDataTypes
Imports DevComponents.Editors.DateTimeAdv
Imports System.Management
Imports Microsoft.Win32

'   ************************************************************************
'   *      $Date: 9/15/22 $
'   *
'   *  Revision Summary
'   *  Rev         Date            Comments
'   *  01.01.001   6/01/2010       Refine the UI; the main concept is discussed below.
'   *                                  -Do not change the shape of the  main form
'   *                                  -Maximize the size of the 3D view or the 2D spreadsheet views
'   *                                   while leaving the sizes of all other views alone
'   *                                  -Always maximize the right side of the screen if possible.
'   *                                       This means that when the video configuration or LiveMode dashboard
'   *                                       is on the bottom, the bottom of the screen must not be taken up
'   *                                       when the mm.ss.frm clock is on the left.
'   *                                  This will provide the following benefits to the user
'   *                                  -The screen will not change as much between LiveMode and PostProcess mode
'   *                                  -When in LiveMode dashboard, the 3D view will be large
'   *                                  -When in PostProcess mode, both the 2D spreadsheet view and the 3D view will be large
'   ************************************************************************
'
Partial Friend Class MainForm
    Inherits SmartForm

#Region " Windows Form Designer generated code "

    '   Required by the Windows Form Designer

#End Region

#Region " Declarations "


#End Region

#Region " My code rules "

    '   Variables names:                            Function names:
    '       1. Start with the object type.              1. Start with the first word capitalized
    '       2. use proper Capitalization for            2. Use complete words
    '           subsequent words                        3. Use proper capitalization for 
    '       3. No underscores, no abbreviations         subsequent words
    '       4. Keep as short as possible

#End Region

    ''' <summary>
    ''' Appends the current status bar text to a log file. The first call in the process rotates the
    ''' logs: it deletes StatusBarLog_Prev.txt, renames an existing StatusBarLog.txt to that name,
    ''' and creates a new file whose name includes MyDateTime() and whose first line is its own full
    ''' path. Later calls reopen that same file for appending.
    ''' </summary>
    Private Sub SaveStatusBarLog()

        '   Save the status log
        Static bDisplayedErrorMessage As Boolean = False
        '
        Dim s As System.IO.StreamWriter = Nothing
        ' The writer is declared outside the Try so the Finally block can release it whether or
        ' not a write failed.
        Try
            ' Static, so it keeps its value across calls. It is cleared only after the new file
            ' has been created and its header written, so an exception before that makes the next
            ' call attempt the rotation again.
            Static bFirstTime As Boolean = True
            ' Holds the file created on the first call so that later calls append to it rather
            ' than make a new one.
            Static myFile As System.IO.FileInfo = Nothing
            If bFirstTime Then

                Dim strFile As String

                strFile = g_UserFilesDir + "\System\StatusBarLog_Prev.txt"
                ' The old _Prev file is removed first because File.Move throws when the
                ' destination already exists.
                If System.IO.File.Exists(strFile) Then System.IO.File.Delete(strFile)
                strFile = g_UserFilesDir + "\System\StatusBarLog.txt"
                If System.IO.File.Exists(strFile) Then
                    System.IO.File.Move(strFile, g_UserFilesDir + "\System\StatusBarLog_Prev.txt")
                End If

                ' The file name is also stored in the global g_StatusBarLog_FileName, so other
                ' code can locate this run's log.
                g_StatusBarLog_FileName = g_UserFilesDir + "\System\StatusBarLog_" + MyDateTime() + ".txt"
                myFile = New System.IO.FileInfo(g_StatusBarLog_FileName)
                ' Creates the System folder under the user files directory when it does not exist
                ' yet, so CreateText does not fail on a fresh install.
                If myFile.Directory.Exists = False Then
                    myFile.Directory.Create()
                End If
                s = myFile.CreateText
                s.WriteLine(myFile.FullName)
                bFirstTime = False
            Else
                ' A new writer is opened and closed on every call, so the file is not held open
                ' between status messages.
                s = myFile.AppendText
            End If
            s.WriteLine(status_MSG.Text)
            s.Flush()
            s.Close()
        Catch
            ' The static flag limits the warning to a single message box per process, and every
            ' later failure is silent.
            If bDisplayedErrorMessage = False Then
                bDisplayedErrorMessage = True
                MsgBox("Saving the status log failed. Verify that it is not Read-Only.", MsgBoxStyle.OkOnly, Nothing)
            End If
        Finally
            ' Closing flushes again and throws again after a failed write; the handle is still
            ' released, and the failure has already been reported above.
            Try
                If s IsNot Nothing Then s.Close()
            Catch
            End Try
        End Try

    End Sub

#Region " Dynamic Calibration "

    Private Sub DynamicCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DynamicCalibrationToolStripMenuItem.Click

        ContinuousCalibration_Popup.LoadOrPop(Nothing)

    End Sub

#End Region

    Private Sub CreateSkeletonFromSkinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSkeletonFromSkinToolStripMenuItem.Click

        ' Any nonzero return counts as failure, and the details are left to the status log.
        If Skeleton_CreateFromSkin() <> 0 Then
            MsgBox("Creating the skeleton failed." + ControlChars.NewLine + "See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
        End If

    End Sub

#Region "RefreshPopSpread"

    Private Sub EditPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPageToolStripMenuItem.Click

        Call AnalogPopup.LoadOrPop(Nothing)

    End Sub

#End Region

    ''' <summary>
    ''' LIVEMODE returns the live tabs, and every other program mode, presentation mode included,
    ''' returns the post-process tabs.
    ''' </summary>
    Public Function GetProgramModeTabs() As DevComponents.DotNetBar.TabControl
        If g_ProgramMode = LIVEMODE Then
            Return Me.LiveModeTabs
        Else
            Return Me.PPTabs
        End If
    End Function

    ''' <summary>
    ''' Uses the same mode choice as GetProgramModeTabs and returns the control hosted by the
    ''' selected tab, so it expects a tab to be selected.
    ''' </summary>
    Public Function GetSelectedPanel() As Control
        If g_ProgramMode = LIVEMODE Then
            Return Me.LiveModeTabs.SelectedTab.AttachedControl
        Else
            Return Me.PPTabs.SelectedTab.AttachedControl
        End If
    End Function

    Private Sub SkinDebuggingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SkinDebuggingToolStripMenuItem.Click

        g_frmSkinDebug.Show()

    End Sub

    ''' <summary>
    ''' Restores the UI for the Cortex application. In presentation mode it also puts the motion
    ''' composer back into its Cortex mode before restoring the program mode the composer saved, so
    ''' SetProgramMode runs with the composer already switched.
    ''' </summary>
    Private Sub btnReturnToCortex_Click(sender As Object, e As EventArgs) Handles btnReturnToCortex.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.Cortex, False)

        If g_ProgramMode = PRESENTATIONMODE Then
            ctlMotionComposer.SetMode(Composer_Modes.Cortex)
            SetProgramMode(ctlMotionComposer.ProgramMode_SAVED)
        End If
    End Sub

    Public Function GetSplitMainLeft() As Control
        GetSplitMainLeft = Me.SplitMainLeft
    End Function

    Public Function GetSplitMainRight() As Control
        GetSplitMainRight = Me.SplitMainRight
    End Function

    '   *************************************************************************
    '   Functions to prepare the UI for single applications
    '   *************************************************************************

    Private Sub GaitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GaitToolStripMenuItem.Click
        ' Each entry in this group passes one Applications value to PrepareUIForApplication with
        ' False as the second argument. The handler named HitTrak is wired to
        ' BattingTrakToolStripMenuItem and selects BattingTrak.
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.GaitTrak, False)
    End Sub

    Private Sub RunTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.RunTrak, False)
    End Sub
    Private Sub CamTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.CamTrak, False)
    End Sub
    Private Sub PitchTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PitchTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.PitchTrak, False)
    End Sub
    Private Sub HitTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BattingTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.BattingTrak, False)
    End Sub
    Private Sub JumpTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.JumpTrak, False)
    End Sub
    Private Sub LiftTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiftTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.LiftTrak, False)
    End Sub
    Private Sub GolfTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GolfTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.GolfTrak, False)
    End Sub
    Private Sub FootTrakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FootTrakToolStripMenuItem.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.FootTrak, False)
    End Sub
    Private Sub mnuKiteApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKiteApp.Click
        ApplicationControl.PrepareUIForApplication(ApplicationControl.Applications.Kite, False)
    End Sub

    Private Sub LoadEventDefinitionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadEventDefinitionsToolStripMenuItem.Click
        mnuLoadEventDefinitions()
    End Sub
    ''' <summary>
    ''' Shows an open dialog for .cal files that starts in the current directory and requires the
    ''' file to exist. RestoreDirectory puts the working directory back afterwards, so CurDir() is
    ''' unchanged for the next dialog.
    ''' </summary>
    Public Sub mnuLoadEventDefinitions()
        '       Open a dialog box
        DialogOpen.Title = My.Resources.strLoadEventDefinitions
        DialogOpen.Filter = "Setup Files|*.cal"
        DialogOpen.FilterIndex = 1
        DialogOpen.DefaultExt = ".cal"
        DialogOpen.FileName = ""
        DialogOpen.InitialDirectory = CurDir()
        DialogOpen.CheckFileExists = True
        DialogOpen.CheckPathExists = True
        DialogOpen.RestoreDirectory = True
        ' The result goes into the form field m_MyResult, which the other dialogs in this file
        ' also use.
        m_MyResult = DialogOpen.ShowDialog
        '       Was Cancel selected?
        If m_MyResult = System.Windows.Forms.DialogResult.Cancel Then
            ' Cancel leaves the current definitions untouched. Any other result loads the chosen
            ' file through the overload below.
            Exit Sub
        End If
        mnuLoadEventDefinitions(DialogOpen.FileName)
    End Sub
    ''' <summary>
    ''' Loads event definitions from a path, and other code can call this overload directly without
    ''' a dialog.
    ''' </summary>
    Public Sub mnuLoadEventDefinitions(ByVal FileName As String)
        Try
            ' Whenever raw data comes from any source other than raw files, the live dashboard is
            ' disconnected before the definitions are replaced.
            If RawData_GetSource() <> SOURCE_RAWFILES Then
                ctlLiveModeDashBoard.Disconnect()
            End If

            Events_LoadDefinitions(FileName)
            ' Only popups that are visible are refreshed, so a hidden popup picks up the new
            ' definitions only when it refreshes itself.
            If EventDefPopup.Visible Then
                EventDefPopup.RefreshMe(Nothing)
            End If
            If EventGraphsPopup.Visible Then
                EventGraphsPopup.RefreshMe()
            End If
            RefreshStatusBar()
            RedrawGraphics(0, 0)
        Catch ex As Exception
            ' Any exception from loading or refreshing is shown with its full text and is not
            ' rethrown.
            MsgBox("Error in LoadEventDefinitions" + ex.ToString, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    Private Sub ReferenceVideoConfigurationCleanupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReferenceVideoConfigurationCleanupToolStripMenuItem.Click
        VideoCleanupPopup.LoadOrPopDialog()
    End Sub

    Private Sub ToolStripMenuItem_ExportAsyncDeviceData_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ExportAsyncDeviceData.Click
        ' A zero return is taken to mean that no post-process capture is loaded, and in that case
        ' nothing is exported.
        If Orion_Post_CaptureIsLoaded() = 0 Then
            MsgBox("No capture loaded", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        ' A 256-character buffer for the capture name filled in below.
        Dim sb As StringBuilder = New StringBuilder(256)

        ' The proposed file name is the post capture's filename, minus whatever
        ' Filename_RemoveSuffix strips, with .add.csv appended.
        Orion_GetCaptureFilename(CAP_POST, sb)
        Filename_RemoveSuffix(sb)
        sb.Append(".add.csv")
        DialogSave.Title = My.Resources.strExportAsyncDeviceData
        DialogSave.Filter = "Comma separated values (*.csv)|*.csv"
        DialogSave.FilterIndex = 1
        DialogSave.DefaultExt = ".csv"
        DialogSave.FileName = sb.ToString
        DialogSave.InitialDirectory = CurDir()
        DialogSave.RestoreDirectory = True
        ' AddExtension makes the dialog append .csv when the user types a name without an
        ' extension.
        DialogSave.AddExtension = True
        m_MyResult = DialogSave.ShowDialog()
        If m_MyResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ADD_ExportAsyncDataFilesForCapture(DialogSave.FileName)

    End Sub


    Private Sub mnuAnalyzeTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnalyzeTemplate.Click
        ' A zero return is treated as success, and the analysis text written to
        ' Temp\AnalyzeTemplate.txt under the user files directory is then shown in a popup.
        If Post_AnalyzeTemplate() = 0 Then
            '   It 'would be good' to put up a MessageBox with the result
            '       But, if we use a messageBox, UltraTrak hangs when frontloading
            RTFPopup_Base.LoadOrPop("Analyze Template", g_UserFilesDir & "\Temp\AnalyzeTemplate.txt")
        End If
    End Sub

    Private Sub ManageAdditionalCapturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageAdditionalCapturesToolStripMenuItem.Click

        AdditionalCapturesDialog.LoadOrPop(Nothing)

    End Sub

    ''' <summary>
    ''' This handler is wired to CyclopsCeilingCalToolStripMenuItem. It asks repeatedly until the
    ''' input parses as an integer, and it returns without doing anything when StrLen reports an
    ''' empty answer, as with a cancelled InputBox. Zero and negative integers parse and are passed
    ''' through unchanged.
    ''' </summary>
    Private Sub KiteCeilingCalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CyclopsCeilingCalToolStripMenuItem.Click
        Dim input As String
        Dim NumMPS As Integer
        Dim success As Boolean

        Dim cursorSaved As Cursor
        Dim message As StringBuilder
        Do
            input = InputBox("How many markers per rigid subset?", , "4")
            If StrLen(input) = 0 Then Return
            success = Integer.TryParse(input, NumMPS)
            If success Then Exit Do
            MsgBox("Invalid input: " + input, MsgBoxStyle.OkOnly, Nothing)
        Loop

        ' The wait cursor is shown only around the ceiling creation call, and the saved cursor is
        ' put back afterwards.
        cursorSaved = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' The builder gives the native call room to write a failure message, with a capacity of
        ' 1024.
        message = New StringBuilder(1024)
        ' A return of -1 is the failure signal, and the message filled into the builder is shown
        ' to the user.
        If -1 = Kite_CreateCeilingFromFrame(NumMPS, message) Then
            MsgBox("Failed: " + message.ToString, MsgBoxStyle.OkOnly, Nothing)
        End If

        Cursor.Current = cursorSaved

        ' The marker set selector is refreshed whether the call succeeded or failed.
        ctlMainMarkerSetSelector.RefreshMe()
    End Sub

    Private Sub LiveMode3DRenderingDelayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamTrakRenderingDelayToolStripMenuItem.Click
        g_frmLiveMode3DRenderingDisplay.LoadOrPop(Nothing)
    End Sub
    Private Sub CalibrationOriginSnapToPropToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalibrationOriginSnapToPropToolStripMenuItem.Click
        Calibration_SnapToProp()
    End Sub

    ''' <summary>
    ''' Starts a new session. Cancelling the new-session dialog aborts before anything changes. When
    ''' a live capture is loaded, the user is asked about saving live marker sets before it is
    ''' closed, and cancelling that prompt also aborts with the capture still open.
    ''' </summary>
    Private Sub mnuNewSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewSession.Click
        Dim UserDialogResult As System.Windows.Forms.DialogResult
        UserDialogResult = NewSession_Popup.ShowDialog(Me)
        TakeFocus()
        If UserDialogResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        If Orion_Live_CaptureIsLoaded() = 1 Then
            UserDialogResult = QuerySaveLiveModeMarkerSets(False)
            If UserDialogResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' The capture is closed only after the save query, so the marker sets can still be
            ' saved at the prompt.
            Call Orion_Live_CloseCapture(0)
            ctlLiveModeDashBoard.TrialName = ""
        End If

        ' The live marker sets are removed whether or not a capture was loaded.
        Call Orion_RemoveAllMarkerSets(CAP_LIVE)

        Dim cm As New CaptureManifest
        cm.Clear()

        ' Sets the raw data source to none and then runs the shared close-capture action, in that
        ' order.
        Call RawData_SetSource(SOURCE_NONE)  '   set rawdata source to "connections"
        mnuCloseCapture_Action()

    End Sub

    Private Sub mnuADDGraphsAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuADDGraphsAddPage.Click
        Call ADDGraphs_AddPage()
    End Sub

    Private Sub mnuADDGraphsRemovePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuADDGraphsRemovePage.Click
        Call ADDGraphs_RemoveCurrentPage()
    End Sub

    Private Sub mnuADDGraphsShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuADDGraphsEditPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuADDGraphsEditPage.Click
        ADDGraphsEditor.LoadOrPop(Nothing)
    End Sub

    Private Sub TobiiCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TobiiCalibrationToolStripMenuItem.Click
        EyeTrackerCalibrationDialog.LoadOrPop(Nothing)
    End Sub

#Region "MainMenu buttons colors"
    ''' <summary>
    ''' These paint handlers set the menu item's text colour on every repaint, so a change to
    ''' DarkModeEnabled shows up the next time that item is drawn.
    ''' </summary>
    Private Sub FileToolStripMenuItem_Paint(sender As Object, e As PaintEventArgs) Handles FileToolStripMenuItem.Paint
        If DarkModeEnabled Then
            FileToolStripMenuItem.ForeColor = DarkModePrimaryTextColor
        Else
            FileToolStripMenuItem.ForeColor = LightModeForeground
        End If
    End Sub

    Private Sub LayoutsToolStripMenuItem_Paint(sender As Object, e As PaintEventArgs) Handles LayoutsToolStripMenuItem.Paint
        If DarkModeEnabled Then
            LayoutsToolStripMenuItem.ForeColor = DarkModePrimaryTextColor
        Else
            LayoutsToolStripMenuItem.ForeColor = LightModeForeground
        End If
    End Sub

    Private Sub DataViewToolStripMenuItem_Paint(sender As Object, e As PaintEventArgs) Handles DataViewToolStripMenuItem.Paint
        If DarkModeEnabled Then
            DataViewToolStripMenuItem.ForeColor = DarkModePrimaryTextColor
        Else
            DataViewToolStripMenuItem.ForeColor = LightModeForeground
        End If
    End Sub

    Private Sub ToolsToolStripMenuItem_Paint(sender As Object, e As PaintEventArgs) Handles ToolsToolStripMenuItem.Paint
        If DarkModeEnabled Then
            ToolsToolStripMenuItem.ForeColor = DarkModePrimaryTextColor
        Else
            ToolsToolStripMenuItem.ForeColor = LightModeForeground
        End If
    End Sub

    Private Sub SolutionsToolStripMenuItem_Paint(sender As Object, e As PaintEventArgs) Handles SolutionsToolStripMenuItem.Paint
        If DarkModeEnabled Then
            SolutionsToolStripMenuItem.ForeColor = DarkModePrimaryTextColor
        Else
            SolutionsToolStripMenuItem.ForeColor = LightModeForeground
        End If
    End Sub

    Private Sub HelpToolStripMenuItem_Paint(sender As Object, e As PaintEventArgs) Handles HelpToolStripMenuItem.Paint
        If DarkModeEnabled Then
            HelpToolStripMenuItem.ForeColor = DarkModePrimaryTextColor
        Else
            HelpToolStripMenuItem.ForeColor = LightModeForeground
        End If
    End Sub
#End Region


    '   *************************************************************************
    '   Custom Labs functions
    '   *************************************************************************

    Private Sub PostJoin6DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PostJoin6DToolStripMenuItem.Click
        Post_Join_6D(1, -1)
    End Sub
    Private Sub mnuCreateIxdeZoRetargetSkeleton_Click(sender As Object, e As EventArgs) Handles mnuCreateIKendoRetargetSkeleton.Click
        RetargetPopup.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' Snaps the loaded-tracks frame to an end of the selected range when it lies within a tenth of
    ''' the span of that end, strictly. With Low 0 and High 1000, frame 50 gives 500 &lt; 1000 and
    ''' snaps to 0, frame 950 snaps to 1000, and frame 100 gives 1000, which is not less than 1000,
    ''' so 100 is returned. The low end is tested first.
    ''' </summary>
    Function LoadedTracks_SnapToNearestEnd_IfClose() As Integer
        Dim Low As Integer
        Dim High As Integer
        Dim FrameNumber As Integer
        '
        Low = LoadedTracks_GetLowFrame()
        High = LoadedTracks_GetHighFrame()
        FrameNumber = LoadedTracks_GetFrameNumber
        ' Frames outside the range are clamped too. A frame below Low makes the left side
        ' negative, so it returns Low. A frame above High fails the first test and passes the
        ' second, so it returns High.
        If 10 * (FrameNumber - Low) < (High - Low) Then
            LoadedTracks_SnapToNearestEnd_IfClose = Low
        ElseIf 10 * (High - FrameNumber) < (High - Low) Then
            LoadedTracks_SnapToNearestEnd_IfClose = High
        Else
            LoadedTracks_SnapToNearestEnd_IfClose = FrameNumber
        End If
    End Function

    ''' <summary>
    ''' Uses the same one-tenth snapping rule, applied to a window made of the last 256 computed
    ''' skeletons. With a count of 1000, High is 999 and Low is 744, for a span of 255. Frame 769
    ''' gives 250 &lt; 255 and snaps to 744, frame 770 gives 260 and does not snap, and frames 974
    ''' to 999 snap to 999.
    ''' </summary>
    Function LiveMode_SnapToNearestEnd_IfClose() As Integer
        Dim Low As Integer
        Dim High As Integer
        Dim FrameNumber As Integer
        '
        High = Threads_GetCalcSkeletonCount - 1
        ' Low becomes negative when fewer than 256 skeletons have been computed, and nothing here
        ' guards against that.
        Low = High - 255
        FrameNumber = MainDisplay_GetFrameNumber()
        If 10 * (FrameNumber - Low) < (High - Low) Then
            LiveMode_SnapToNearestEnd_IfClose = Low
        ElseIf 10 * (High - FrameNumber) < (High - Low) Then
            LiveMode_SnapToNearestEnd_IfClose = High
        Else
            LiveMode_SnapToNearestEnd_IfClose = FrameNumber
        End If
    End Function

    ''' <summary>
    ''' Stretches the selected frame range while the mouse is held beyond either edge of the band
    ''' from iLeft to iRight. The loop runs until bUserIsAdjustingSelectedFrameRange is False, and
    ''' the DoEvents call at the bottom is what lets other handlers update thisX and clear that
    ''' flag.
    ''' </summary>
    Private Sub MiddleMouse_StretchVisibleRange_Loop(ByVal iLeft As Short, ByVal iRight As Short)

        ' Any runtime error ends the loop with a message box instead of leaving the range half
        ' updated in a repeating error.
        On Error GoTo L0

        Dim i As Short
        Dim Low As Integer
        Dim High As Integer
        Dim MAX_NUMBER_OF_FRAMES As Integer

        ' The frame count is read once, before the loop, and is used as the limit for the high end
        ' on every pass.
        MAX_NUMBER_OF_FRAMES = LoadedTracks_GetNumberOfFrames()
        Do While bUserIsAdjustingSelectedFrameRange
            Low = LoadedTracks_GetLowFrame()
            High = LoadedTracks_GetHighFrame()
            If thisX > iRight Then
                ' Each pass moves the high end by one frame per 15 pixels past iRight, rounded by
                ' CShort. A distance of 45 px moves it 3 frames per pass, 30 px moves it 2, and 7
                ' px rounds to 0, so the range does not move.
                i = CShort((thisX - iRight) / 15)
                ' The high end is capped at the last frame, so High + i never exceeds
                ' MAX_NUMBER_OF_FRAMES - 1.
                If (High + i) >= MAX_NUMBER_OF_FRAMES Then
                    i = CShort(MAX_NUMBER_OF_FRAMES - High - 1)
                End If
                LoadedTracks_SetHighFrame(High + i)
                Post_SetRangeHi(High + i)
                If SystemSettings.SetCurrentFrameToSelFrame Then
                    LoadedTracks_SetFrameNumber((High + i))
                End If
                ctlPostProcessDashBoard.RefreshMe(False)
                MainDisplay_RequestRedraw(-1)
            ElseIf thisX < iLeft Then
                ' The step is negative on the left side, computed the same way: 30 px left of
                ' iLeft gives -2 frames per pass. The floor below keeps the low end at 0 or above.
                i = CShort((0 - (iLeft - thisX)) / 15)
                If (Low + i) < 0 Then
                    i = CShort(-Low)
                End If
                LoadedTracks_SetLowFrame(Low + i)
                Post_SetRangeLo(Low + i)
                If SystemSettings.SetCurrentFrameToSelFrame Then
                    LoadedTracks_SetFrameNumber((Low + i))
                End If
                ctlPostProcessDashBoard.RefreshMe(False)
                MainDisplay_RequestRedraw(-1)
            Else
                ' While the pointer is inside the band the range is not stretched, and the
                ' dashboard's own selected-frame handling runs instead.
                ctlPostProcessDashBoard.ManageSelectedFrames()
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop

        Exit Sub
L0:
        MsgBox("error in Stretch function", MsgBoxStyle.OkOnly, Nothing)
    End Sub

#Region "ThreeDDisplay_MouseDown_handler"

    ''' <summary>
    ''' Handles mouse-down in the 3D view and stops at the first handler that takes the click. The
    ''' order is modifier shortcuts, then popups, then Shift in post-process mode, then the gizmo,
    ''' then the links and outline tools, then centroid adding, and finally nearest-object picking
    ''' and selection.
    ''' </summary>
    Friend Sub ThreeDDisplay_MouseDown(ByVal iContext As Short, ByVal e As MouseEventInfo)
        Dim bProcessed As Boolean
        Try

            ' The clicked pane is made active before anything reads coordinates. Focus goes to
            ' pane 0 whatever pane index was passed in.
            MainDisplay_SetPane(iContext)  '   Make sure this pane is "active"
            GraphicsControl.GetPaneByIndex(0).Focus()

            ' An Alt-click, or any click in standalone player mode, only sets the focus point and
            ' never changes the selection. A middle click starts a 3D selection rectangle.
            If e.Alt Or Me.PLAYER_MODE_STANDALONE Then
                MainDisplay_SetFocusByMouse(e.X, e.Y)
                Exit Sub
            ElseIf e.Middle Then
                SelectRect_3D_Start(e.X, e.Y)
                Exit Sub
            End If

            '   Check with any "modal" popups that might want the MouseDown first: NewMarkerSet, VMdefnForm, or CreateLinksPopup
            If NewMarkerSetDialog.Visible = True Then
                ' These first three popups report whether they used the click, and when they did
                ' not, it continues down the chain.
                bProcessed = NewMarkerSetDialog.Image_MouseDown(e)
                If bProcessed Then Exit Sub
            End If
            If SnapToVMform.Visible = True Then
                bProcessed = SnapToVMform.Image_MouseDown(e)
                If bProcessed Then Exit Sub
            End If
            If VMdefnForm.Visible = True Then
                bProcessed = VMdefnForm.Image_MouseDown(e)
                If bProcessed Then Exit Sub
            End If
            ' These three popups take every click whenever they are visible, and the result of
            ' Image_MouseDown is ignored.
            If IdentifyPopup.Visible Then
                IdentifyPopup.Image_MouseDown(e)
                Return
            End If
            If ManuallyNumberCamerasPopup.Visible Then
                ManuallyNumberCamerasPopup.Image_MouseDown(e)
                Return
            End If
            If frmJointEditor.Visible Then
                frmJointEditor.Image_MouseDown(e)
                Return
            End If

            ' In post-process mode a Shift-click goes to IdentifyPopup even when that popup is
            ' hidden.
            If g_ProgramMode = POSTPROCESSMODE Then
                If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                    IdentifyPopup.Image_MouseDown(e)
                    Return
                End If
            End If

            ' A zero return means the gizmo took the click. Any other value lets picking continue.
            If GizmoManager_MouseDown(0, e.X, e.Y) = 0 Then
                Return
            End If

            ' At most one of these two is asked, with the links popup taking priority. When
            ' neither is visible, bProcessed keeps its default of False.
            If CreateLinksPopup.Visible = True Then
                bProcessed = CreateLinksPopup.Image_MouseDown(e)
            ElseIf ctlCaptureOutline.Visible = True Then
                bProcessed = ctlCaptureOutline.Image_MouseDown(e)
            End If
            If bProcessed Then Exit Sub

            Dim iChoice As Integer
            '   Special case for CamTrakCal mode
            If CamTrackCal_GetAddingCentroidsByMouse() <> 0 Then
                If e.HasModifier = False Then
                    CamTrackCal_AddCentroidByMouse(e.X, e.Y)
                    m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
                    If CamTrackCal_Wizard.Visible Then
                        CamTrackCal_Wizard.RefreshMe()
                    End If
                    Exit Sub
                End If
            End If

            ' Indexes 0 to 10 match the object type codes used in the Select Case below. An entry
            ' of -1 marks that type as pickable and 0 excludes it.
            Dim iArr(10) As Integer
            For iChoice = 0 To 10
                iArr(iChoice) = 0
            Next

            ' A type of 0 from the application control means it has no preference, and the capture
            ' outline then decides what is clicked.
            iChoice = ApplicationControl.GetTypeForSelection()
            If iChoice = 0 Then
                iChoice = ctlCaptureOutline.GetTypeToClick()
            End If

            ' Type codes follow the cases below: 1 for Marker, 2 for VMarker, 7 for UMarker, 3 for
            ' Link, 4 for Segment and 6 for Camera. Cameras are always pickable. For the three
            ' marker families, Ctrl also makes the other two families pickable.
            If iChoice = 1 Then
                iArr(1) = -1
                iArr(6) = -1
                If (e.Ctrl) Then
                    iArr(2) = -1
                    iArr(7) = -1
                End If
                iChoice = MainDisplay_PickNearestOfThese(e.X, e.Y, iArr)

            ElseIf iChoice = 2 Then
                iArr(2) = -1
                iArr(6) = -1
                If e.Ctrl = True Then
                    iArr(1) = -1
                    iArr(7) = -1
                End If
                iChoice = MainDisplay_PickNearestOfThese(e.X, e.Y, iArr)

            ElseIf iChoice = 7 Then
                iArr(7) = -1
                iArr(6) = -1
                If e.Ctrl = True Then
                    iArr(1) = -1
                    iArr(2) = -1
                End If
                iChoice = MainDisplay_PickNearestOfThese(e.X, e.Y, iArr)

            ElseIf iChoice = 4 Then
                iArr(4) = -1
                iArr(6) = -1
                iChoice = MainDisplay_PickNearestOfThese(e.X, e.Y, iArr)

            ElseIf iChoice = 3 Then
                iArr(3) = -1
                iArr(6) = -1
                iChoice = MainDisplay_PickNearestOfThese(e.X, e.Y, iArr)


            Else
                ' When no specific type is requested, the nearest object of any type is picked.
                iChoice = MainDisplay_PickNearestObject(e.X, e.Y)
            End If

            Dim iCurObjectID As Integer
            Dim iCurMarker As Integer
            Dim iCurTargetId As Integer

            ' iChoice now holds the type of the object that was hit, and the object's index comes
            ' from MainDisplay_GetSelectedIndex. A result of -2 clears the selection, and any
            ' other unlisted value leaves the selection as it is.
            Select Case iChoice

                ' Ctrl toggles the hit marker. A plain click clears everything and then selects
                ' the hit marker, unless it is already the current marker, so a plain click on the
                ' current marker leaves nothing selected.
                Case 1
                    iCurObjectID = MainDisplay_GetSelectedIndex()
                    iCurMarker = Model_GetCurrentMarker()
                    If e.Ctrl Then
                        Marker_ToggleSelected((iCurObjectID))
                    Else
                        Model_SelectNone()
                        If iCurObjectID <> iCurMarker Then
                            Call Marker_SetSelected(iCurObjectID, 1)
                        End If
                    End If
                    Call SelectionChanged()

                ' Virtual markers, UMarkers, links and segments use the same pattern as markers:
                ' Ctrl toggles, and a plain click replaces the selection unless the hit object is
                ' already current.
                Case 2
                    iCurObjectID = MainDisplay_GetSelectedIndex()
                    iCurTargetId = VMarker_GetCurrent()
                    If e.Ctrl Then
                        VMarker_ToggleSelected((iCurObjectID))
                    Else
                        Model_SelectNone()
                        If iCurObjectID <> iCurTargetId Then
                            Call VMarker_SetSelected(iCurObjectID, 1)
                        End If
                    End If
                    Call SelectionChanged()

                Case 7
                    iCurObjectID = MainDisplay_GetSelectedIndex()
                    iCurTargetId = UMarker_GetCurrent()
                    If e.Ctrl Then
                        Call UMarker_ToggleSelected((iCurObjectID))
                    Else
                        Model_SelectNone()
                        If iCurObjectID <> iCurTargetId Then
                            Call UMarker_SetSelected(iCurObjectID, 1)
                        End If
                    End If
                    Call SelectionChanged()

                Case 3
                    iCurObjectID = MainDisplay_GetSelectedIndex()
                    iCurTargetId = Link_GetCurrent()
                    If e.Ctrl Then
                        Call Link_ToggleSelected((iCurObjectID))
                    Else
                        Model_SelectNone()
                        If iCurObjectID <> iCurTargetId Then
                            Call Link_SetSelected(iCurObjectID, 1)
                        End If
                    End If
                    Call SelectionChanged()

                Case 4
                    iCurObjectID = MainDisplay_GetSelectedIndex()
                    iCurTargetId = Segment_GetCurrent()
                    If e.Ctrl Then
                        Call Segment_ToggleSelected((iCurObjectID))
                    Else
                        Model_SelectNone()
                        If iCurObjectID <> iCurTargetId Then
                            Call Segment_SetSelected(iCurObjectID, 1)
                        End If
                    End If
                    Call SelectionChanged()

                ' Cameras do not clear other selections. A plain click on the current camera sets
                ' its selected flag to 0 while leaving it current, and a plain click on any other
                ' camera makes it the selected one through Camera_SetAsSelected.
                Case 6
                    Dim iSelectedCamera = GetSelectedCamera()
                    Dim iCurCamera As Integer
                    iCurObjectID = MainDisplay_GetSelectedIndex()

                    iCurTargetId = Camera_GetCurrent()
                    If e.Ctrl Then
                        Call Camera_ToggleSelected((iCurObjectID))
                    Else
                        If iCurObjectID = iCurTargetId Then
                            Camera_SetSelected(iCurObjectID, 0) ' don't change the current
                        Else
                            Call Camera_SetAsSelected(iCurObjectID)
                        End If
                    End If

                    ' Keeps SetSelectedCamera in step with the flags. If the hit camera is now
                    ' selected, it becomes the selected camera. If it was deselected and was the
                    ' selected camera, the lowest-numbered camera still selected takes over, or -1
                    ' if none is. For example, with cameras 2 and 5 selected and 2 as the selected
                    ' camera, a Ctrl-click on 2 makes 5 the selected camera.
                    If Camera_IsSelected(iCurObjectID) <> 0 Then
                        SetSelectedCamera(iCurObjectID)
                    Else
                        If iCurObjectID = iSelectedCamera Then
                            Dim NumCameras As Integer = Project_GetNumberOfCameras()
                            Dim bFound As Boolean = False
                            For iCurCamera = 0 To NumCameras - 1
                                If Camera_IsSelected(iCurCamera) <> 0 Then
                                    SetSelectedCamera(iCurCamera)
                                    bFound = True
                                    Exit For
                                End If
                            Next
                            If bFound = False Then
                                SetSelectedCamera(-1)
                            End If
                        End If
                    End If
                    ' Listeners are told about the change after the flags and the selected camera
                    ' are both settled.
                    Global.coRTex.Events.RaiseOnSelectedCamerasChanged()

                Case -2

                    Call Model_SelectNone()
                    Call SelectionChanged()

            End Select

            ' Runs after the selection handling above, so a Shift+Ctrl click also toggles the
            ' selection of the hit object. A result of -1 means no marker is near enough, and
            ' nothing is toggled.
            If e.Shift And e.Ctrl Then
                '   Shift-ctrl-click does a "Toggle Display"
                iCurObjectID = MainDisplay_PickNearestMarker(e.X, e.Y)
                If iCurObjectID = -1 Then
                    '   do nuttin
                Else
                    MainDisplay_ToggleMarkerNumber(iCurObjectID)
                    MainDisplay_RequestRedraw(-1)
                End If
            End If

            ' A Ctrl+left click, with or without Shift, also starts a backdrop rectangle at the
            ' click point.
            If e.Ctrl Then
                If e.Left Then
                    Backdrop_StartRect(e.X, e.Y)
                End If
            End If

            ' Pane 0 gets focus again on this path only, because the early exits above skip this
            ' line.
            Me.GraphicsControl.GetPaneByIndex(0).Focus()

        Catch ex As Exception
            ' Any exception is reported with its full text and is not rethrown, so the view keeps
            ' receiving mouse events.
            MessageBox.Show("ThreeDDisplay_MouseDown error = " & ex.ToString())
        End Try

    End Sub

#End Region


End Class
