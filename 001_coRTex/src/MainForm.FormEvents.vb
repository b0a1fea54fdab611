' Handles the main window's form-level events: a guarded close sequence, building the window
' caption, routing key presses, zooming the frame range, dispatching plugin messages and loading a
' presentation project in standalone player mode. Closing asks about unsaved work first and
' persists layout, profile and settings only after every prompt has been accepted. Key presses
' pass through a fixed chain of handlers, and the first one that claims a key ends the chain.
' Option Compare Text makes every string comparison here ignore case, including the Select Case on
' plugin messages, the tab caption match and the reflection method-name match.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Windows
Imports SylaFen
Imports EVaRT_dll_Declarations
Imports System.IO
Imports DevComponents.DotNetBar
Imports Microsoft.Win32
Imports System.Text

Partial Friend Class MainForm
    Inherits SmartForm


    ''' <summary>
    ''' Any Cancel stops the close: from the other application, the capture save prompt or the
    ''' live-mode marker set prompt. Each sets e.Cancel and returns before anything is written or
    ''' torn down. Only after all three pass does the session info get written, everything get
    ''' uninitialized and settings get persisted. Before initialization the close goes ahead with no
    ''' prompts. An exception is shown in a message box and does not cancel the close.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not g_bInit Then
                Exit Sub
            End If

            Call Insight_Disable()

            'Save anything that needs saving before closing, if any
            Dim eResponse As DialogResult
            ' When another application is current, it is asked first so it can save or veto before
            ' any Cortex prompt appears.
            If ApplicationControl.GetCurrentApplication() <> ApplicationControl.Applications.Cortex Then
                eResponse = ApplicationControl.CortexClosing()
                If eResponse = DialogResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' Save current session if edited and saving is wanted
            eResponse = QuerySaveCurrentCapture()
            If eResponse = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If

            eResponse = QuerySaveLiveModeMarkerSets(False)
            If eResponse = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If

            SplashScreen.SessionInfo_Write()

            UninitializeEverything()

            ' In standalone player mode nothing is persisted. Layout, profile and registry values
            ' are stored only when m_bRunning is set, while My.Settings is saved whenever the mode
            ' is not standalone.
            If Not PLAYER_MODE_STANDALONE Then

                If m_bRunning Then
                    'Save the last used values to the registry
                    SaveCortexSettings()

                    m_LayoutManager.StoreSplits()
                    'Save layout to disk
                    m_LayoutManager.StoreConfiguration()
                    m_LayoutManager.StoreShowPPTools()

                    'Save profile to disk
                    Dim bSucces As Boolean = ProfileManager.SaveCurrent()
                    ' A failed profile save is only reported, and the close still goes ahead.
                    If Not bSucces Then
                        MsgBox("Saving profile failed. See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
                    End If
                End If

                'Save settings
                My.Settings.Save()
            End If

            StatusBarLog_Finish()
        Catch ex As Exception
            MsgBox("Exception while closing Cortex: " + ex.ToString(), MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The exiting flag is set only once the form has actually closed, so it stays False during
    ''' FormClosing, including when a close is cancelled.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_bExiting = True
    End Sub

    ''' <summary>
    ''' Builds the title from the product name, or the custom name, then appends the loaded setup
    ''' file and the current capture file. A positive result from each native call means a name was
    ''' returned. For example, with 40 cameras, a loaded setup and an edited capture in post-process
    ''' mode, the result is "&lt;product&gt;  40Cam - setup.cal - [walk.cap*]". At 32 cameras or
    ''' fewer the camera text is empty, but the trailing space after the product name remains.
    ''' </summary>
    Public Sub RefreshCaption()
        ' Set caption
        Dim Buffer As StringBuilder
        ' The buffer starts with a capacity of 256 characters. It is
        ' reused for both file names, and the second call overwrites the first.
        Buffer = New StringBuilder(256)
        Dim sCaption As String
        Dim nCameras As Integer
        If PLAYER_MODE_STANDALONE Then
            Return
        End If
        nCameras = GetMaxNumberOfCameras()
        Dim sCameras As String
        sCameras = ""
        If nCameras > 32 Then
            sCameras = " " & CStr(nCameras) & "Cam"
        End If
        If (g_sCustomCortexName Is Nothing) Then
            sCaption = My.Application.Info.ProductName & " " & sCameras
        Else
            sCaption = g_sCustomCortexName
        End If

        Dim nResult As Integer
        ' The same buffer receives the setup name and then the capture name. Filename_MakeRelative
        ' is applied even when the call returned nothing, but the text is used only when nResult
        ' is positive.
        nResult = Orion_GetLoadedSetupFileName(Buffer)
        Filename_MakeRelative(Buffer)
        If nResult > 0 Then
            sCaption = sCaption & " - " & Buffer.ToString
        End If

        Dim sEdited As String = ""
        nResult = Orion_GetCaptureFilename(CAP_CURRENT, Buffer)

        Filename_MakeRelative(Buffer)

        ' The edited marker only appears in post-process mode. Passing 1,1,1 asks about manifest,
        ' marker sets and data together, the same as the parameterless QuerySaveCurrentCapture.
        If g_ProgramMode = POSTPROCESSMODE Then
            If Orion_Post_CaptureIsEdited(1, 1, 1) Then   ' capture, markerset, data
                sEdited = "*"
            End If
        End If

        If nResult > 0 Then
            sCaption = sCaption & " - [" & Buffer.ToString + sEdited + "]"
        End If

        Text = sCaption
    End Sub

    ''' <summary>
    ''' Redraws the pane for the given pane when added
    ''' </summary>
    ''' <param name="iPane"></param>
    Public Sub RedrawPanes(iPane As Integer)
        If Not g_bInit Then
            Exit Sub
        End If

        ' they want us to redraw this one pane, we need to make sure that the graphics display obeys our command, and the underlying timer/3D display
        Dim iPaneDataType As Integer = GraphicsControl.GetPaneDataType(iPane)
        Call RedrawGraphics(iPaneDataType, 0)
    End Sub

    ''' <summary>
    ''' Key handling order: bare modifier keys are ignored; presentation mode hands every key to the
    ''' presentation control; focus checks and the capture status panel can stop handling; Space and
    ''' Delete are dealt with here, and Up and Down when hot keys are active; then
    ''' ApplicationControl and each visible popup in turn; then plugins holding keyboard focus;
    ''' finally the hot key table. Exceptions are shown in a message box.
    ''' </summary>
    Public Sub MainForm_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Keys
        Dim Shift As Keys

        Try
            If Not g_bInit Then
                Exit Sub
            End If

            KeyCode = eventArgs.KeyCode
            Shift = eventArgs.Modifiers

            ' a modifier key pressed on its own is ignored
            If KeyCode = Keys.ShiftKey Then
                Exit Sub
            ElseIf KeyCode = Keys.ControlKey Then
                Exit Sub
            ElseIf KeyCode = Keys.Menu Then
                Exit Sub
            End If

            ' Forward all keystrokes to ActionTimeline control when it has focus
            If (g_ProgramMode = PRESENTATIONMODE) Then
                ' Dividing the modifier flags by &H10000 shifts them down to small bit values:
                ' Shift becomes 1, Control 2 and Alt 4, so Ctrl+Shift arrives as 3.
                eventArgs.Handled = PresentationControl1.HandleKeyDown(KeyCode, Control.ModifierKeys \ &H10000)
                Return
            End If

            If HasKeyboardFocus() Then
                Exit Sub
            End If
            If KeyboardFocusOwned() Then
                Exit Sub
            End If

            ' Avoid handling keystrokes during panel activation, experiment setup, etc.
            If CaptureStatusConfig.Visible Then
                Exit Sub
            End If

            ' Space is only marked handled here. It still runs through the rest of the chain, and
            ' the final hot key call overwrites Handled with its own result.
            If KeyCode = Keys.Space Then
                eventArgs.Handled = True
            Else
                ' Delete never reaches the later handlers. A 2D mask deletion in live mode, with
                ' pane 0 showing 2D data, ends handling when the call returns 1. Otherwise the
                ' capture outline, and in post-process mode the selected event, each get a chance
                ' to act.
                If KeyCode = Keys.Delete Then
                    ' check to see if focus is on the 2D data
                    If g_ProgramMode = LIVEMODE Then
                        Dim iPaneDataType As Integer
                        iPaneDataType = GraphicsControl.GetPaneDataType(0)
                        If iPaneDataType = TYPE_2D Then
                            Dim cameraId As Integer = TwoDDisplay_DeleteMask()
                            If cameraId = 1 Then
                                eventArgs.Handled = True
                                Exit Sub
                            End If
                        End If
                    End If

                    If (Me.ctlCaptureOutline.HandleDeleteKey()) Then
                        Call RedrawGraphics(0, 0)
                    End If

                    If g_ProgramMode = POSTPROCESSMODE Then
                        ' Remove selected event if the log view has focus
                        Dim iEvent As Integer
                        Dim iInstance As Integer
                        Events_GetEventSelection(iEvent, iInstance)
                        ' The selection call reports -1 for no event and for no instance, so both
                        ' indexes must be set before anything is removed.
                        If (Not iEvent = -1) AndAlso (Not iInstance = -1) Then
                            Events_RemoveEventInstance(iEvent, iInstance)
                            ' To keep things tidy, similar to QP panel approach.
                            ' Note, this might cause problems if a timeline control is used.
                            MainDisplay_RequestRedraw(-1)
                        End If
                    End If

                    eventArgs.Handled = True
                    Exit Sub
                End If

                ' Up and Down are only taken when the hot key form is active. Holding Ctrl moves
                ' the selected outline item; without it only the selection changes. A redraw
                ' follows in both cases.
                If g_HotKeysForm.GetActive() Then
                    If KeyCode = Keys.Up Then
                        If (Shift And Keys.Control) = Keys.Control Then
                            Me.ctlCaptureOutline.MoveSelectedItemUp()
                        Else
                            Me.ctlCaptureOutline.SelectPrevItem()
                        End If
                        Call RedrawGraphics(0, 0)
                        eventArgs.Handled = True
                        Exit Sub
                    End If

                    If KeyCode = Keys.Down Then
                        If (Shift And Keys.Control) = Keys.Control Then
                            Me.ctlCaptureOutline.MoveSelectedItemDown()
                        Else
                            Me.ctlCaptureOutline.SelectNextItem()
                        End If
                        Call RedrawGraphics(0, 0)
                        eventArgs.Handled = True
                        Exit Sub
                    End If
                End If
            End If

            ' Each HandleKey returns True when it consumed the key. The first visible form to do
            ' so wins, so this order decides which popup gets a key when several are open.
            If ApplicationControl.HandleKey(KeyCode, Shift) Then
                Exit Sub
            End If

            If InsightPopup.Visible = True Then
                If InsightPopup.HandleKey(KeyCode) Then
                    Exit Sub
                End If
            End If


            If SnapToVMform.Visible = True Then
                If SnapToVMform.HandleKeyDown(KeyCode) Then
                    Exit Sub
                End If
            End If

            If CameraAimingForm.Visible = True Then
                If CameraAimingForm.HandleKey(KeyCode) Then
                    Exit Sub
                End If
            End If

            If CalWiz.Visible = True Then
                If CalWiz.HandleKey(KeyCode) Then
                    Exit Sub
                End If
            End If

            If CamTrackCal_Wizard.Visible = True Then
                If CamTrackCal_Wizard.HandleKey(KeyCode) Then
                    Exit Sub
                End If
            End If

            If NewSubject_Corvid_Popup.Visible = True Then
                If NewSubject_Corvid_Popup.HandleKey(KeyCode) Then
                    Exit Sub
                End If
            End If

            Dim jSelectedControl As Control
            jSelectedControl = Nothing
            ' The panel inspected is the first child of the selected tab of whichever tab strip
            ' belongs to the current mode.
            If (g_ProgramMode = LIVEMODE) Then
                jSelectedControl = LiveModeTabs.SelectedTab.AttachedControl.Controls(0)
            Else
                jSelectedControl = PPTabs.SelectedTab.AttachedControl.Controls(0)
            End If

            'is it a plugin?
            If TypeOf jSelectedControl Is MACTypes.IPanel Then
                Dim jPlugin As cPlugin = m_PluginManager.GetPluginByInstance(jSelectedControl)
                If jPlugin IsNot Nothing Then
                    If jPlugin.HasKeyboardFocus = True Then
                        Exit Sub
                    End If
                End If
            End If

            'check for plugin panes with keyboard focus
            Dim iPane As Integer
            ' Only panes 1 through 4 are checked for plugins that hold keyboard focus.
            For iPane = 1 To 4
                Dim iPaneType As Integer
                iPaneType = GraphicsControl.GetPaneDataType(iPane)
                If iPaneType = TYPE_PLUGIN Then
                    Dim jPlugin As cPlugin
                    jPlugin = m_PluginManager.GetPluginByPaneIndex(iPane)
                    If jPlugin IsNot Nothing Then
                        If jPlugin.HasKeyboardFocus = True Then
                            Exit Sub
                        End If
                    End If
                End If
            Next

            'this moved here, so that it doesnt receive alphanumeric key strokes
            'if a keyboard shortcut HOTKEY (eg alt-F4) is not used, MainForm_KeyDown
            'is the first to receive the key press event.
            eventArgs.Handled = g_HotKeysForm.HandleKey(KeyCode, Shift, False)
        Catch ex As Exception
            MessageBox.Show("Keydown event exception = " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is ignored. Any other index just makes that pane visible, and the ByRef argument is
    ''' not changed.
    ''' </summary>
    Public Sub ReloadGraphicsPane(ByRef i As Short)
        If (i = 0) Then
            Return
        End If
        GraphicsControl.GetPaneByIndex(i).Visible = True
    End Sub



    Private Sub ThreeDDisplay_KeyDown(ByVal KeyCode As Integer, ByVal Shift As Integer)
        ' Fires only for P while Ctrl and Shift are both held. It reads the live modifier state
        ' rather than the Shift parameter.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift And (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            If KeyCode = System.Windows.Forms.Keys.P Then
                MsgBox("coRTex: written by Jordan Sample and the Example Crew ", MsgBoxStyle.OkOnly, Nothing)
            End If
        End If
    End Sub



    ''' <summary>
    ''' Splits are stored on every mode change event after initialization, but SetProgramMode runs
    ''' only when the mode really differs.
    ''' </summary>
    Private Sub m_ProgramModeSwitch_ProgramModeChanged(ByVal iOldMode As Integer, ByVal iNewMode As Integer) Handles m_ProgramModeSwitch.ProgramModeChanged
        If g_bInit = True Then
            'store the datagrid column width etc. so that we dont lose it
            'the grid will be reloaded when this class attaches events

            m_LayoutManager.StoreSplits()

            'actually load the new window(s)
            If iNewMode <> iOldMode Then
                SetProgramMode(iNewMode)
            End If
        End If
    End Sub


    Private Sub LiveModeTabs_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles LiveModeTabs.SelectedTabChanged
        Dim oException As System.Reflection.TargetInvocationException
        Try
            ' An index of -1 means no tab is selected and is skipped. The live-mode tab index goes
            ' in slot 0 here, and the post-process one in slot 1 below.
            If LiveModeTabs.SelectedTabIndex = -1 Then Return
            m_iSelectedControl(0) = LiveModeTabs.SelectedTabIndex
            PanelHelp.RefreshMe()
        Catch ex As System.Reflection.TargetInvocationException
            oException = ex
            MessageBox.Show("LiveModeTabs_Click: " & oException.InnerException.Message)
        End Try
    End Sub


    Private Sub PPTabs_SelectedTabChanged(ByVal sender As Object, ByVal e As TabStripTabChangedEventArgs) Handles PPTabs.SelectedTabChanged
        Dim oException As System.Reflection.TargetInvocationException
        Try
            If PPTabs.SelectedTabIndex = -1 Then Return
            m_iSelectedControl(1) = PPTabs.SelectedTabIndex
            PanelHelp.RefreshMe()
        Catch ex As System.Reflection.TargetInvocationException
            oException = ex
            MessageBox.Show("PPTabs_Click: " & oException.InnerException.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides only the direct children of Parent. Nested controls keep their own Visible value and
    ''' are hidden only through their parent.
    ''' </summary>
    Private Sub LoseChildControls(ByVal Parent As Control)
        Dim i As Integer
        Dim cControl As Control

        For i = 0 To Parent.Controls.Count - 1
            cControl = Parent.Controls.Item(i)
            cControl.Visible = False
        Next i

    End Sub

    Private Sub MainForm_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown

    End Sub

    Private Sub MainForm_MaximumSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MaximumSizeChanged
    End Sub

    Private Sub MainForm_MinimumSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MinimumSizeChanged
    End Sub

    ''' <summary>
    ''' While frame selection is checked, zooming narrows the range around the current frame, not
    ''' around the middle of the old range. Example: low 100 and high 299 give 200 frames. At speed
    ''' 50, 200 \ 2 = 100, times 50 = 5000, \ 100 = 50. With the current frame at 250 the new range
    ''' is 200 to 300, clamped to 0 and the last frame. The first call with selection unchecked
    ''' zooms to the selected range and checks the button.
    ''' </summary>
    Public Sub ZoomFrames_In(iZoomSpeed As Integer)
        Dim iSelectedFrames As Integer
        Dim iHighFrame As Integer
        Dim iLowFrame As Integer
        Dim iTotalFrames As Integer
        Dim iCenterFrames As Integer

        iTotalFrames = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()
        iHighFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
        iLowFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()

        If ctlSelectFrames.m_SelectFrames(ctlSelectFrames.m_iSelectFramesButton).Checked Then

            'First, figure out the center of the frame interval
            iCenterFrames = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber
            iSelectedFrames = iHighFrame - iLowFrame + 1

            ' A range of three frames or fewer returns at once, with no redraw or dashboard
            ' update.
            If iSelectedFrames <= 3 Then
                'There is no more room for zooming in
                Exit Sub
            End If

            Dim iIncrement As Integer
            iIncrement = (iSelectedFrames \ 2) * CSng(iZoomSpeed) \ 100
            ' A low speed or a small range can give an increment of 0. Forcing it to 1 keeps each
            ' call shrinking the range to at most three frames around the current one.
            If iIncrement < 1 Then iIncrement = 1

            iLowFrame = iCenterFrames - iIncrement

            If iLowFrame < 0 Then
                iLowFrame = 0

            End If

            iHighFrame = iCenterFrames + iIncrement

            If iHighFrame > iTotalFrames - 1 Then
                iHighFrame = iTotalFrames - 1
            End If

            LoadedTracks_SetLowFrame(iLowFrame)
            EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(iHighFrame)

        Else
            Call LoadedTracks_ZoomToSelectedRange()
            ctlSelectFrames.m_SelectFrames(ctlSelectFrames.m_iSelectFramesButton).Checked = True

        End If

        bDisplayedDataInvalid = True
        Call RedrawGraphics(0, 0)

        ctlPostProcessDashBoard.ManageSelectedFrames()
    End Sub

    ''' <summary>
    ''' Widens the range by a share of its length plus 10 on each side, so even a one-frame range
    ''' grows. The / operator divides in floating point, and storing the result in an Integer rounds
    ''' halves to even. Example: low 200, high 300, speed 50 gives an increment of 110, and
    ''' 110/2*50/100 = 27.5. That makes the low bound 172.5, stored as 172, and the high bound
    ''' 327.5, stored as 328, each clamped to the track.
    ''' </summary>
    Public Sub ZoomFrames_Out(ByVal iZoomSpeed As Integer)
        Dim iCurrentIncrement As Integer
        Dim lowerbound As Integer
        Dim higherbound As Integer

        iCurrentIncrement = (LoadedTracks_GetHighFrame() - LoadedTracks_GetLowFrame()) + 10

        lowerbound = LoadedTracks_GetLowFrame() - iCurrentIncrement / 2 * iZoomSpeed / 100

        'Check that the new increment isn't off the frame
        If lowerbound > 0 Then
            LoadedTracks_SetLowFrame(lowerbound)
        Else
            LoadedTracks_SetLowFrame(0)
        End If

        higherbound = LoadedTracks_GetHighFrame() + iCurrentIncrement / 2 * iZoomSpeed / 100
        If higherbound < LoadedTracks_GetNumberOfFrames() - 1 Then
            LoadedTracks_SetHighFrame(higherbound)
        Else
            LoadedTracks_SetHighFrame(LoadedTracks_GetNumberOfFrames() - 1)
        End If

        bDisplayedDataInvalid = True
        Call RedrawGraphics(0, 0)

        ctlPostProcessDashBoard.ManageSelectedFrames()

    End Sub


    ''' <summary>
    ''' Routes a named message from a plugin to the matching host action. Unknown names are passed
    ''' on to all plugins through SendMessageToPlugins. Any exception is written to the status bar
    ''' together with the plugin name and the message.
    ''' </summary>
    Public Sub PluginManager_ReceiveMessageFromPlugin(plugin As cPlugin, e As MACTypes.PluginMessageEventArgs)
        Try

            Select Case e.strMessage
                Case "MouseDown"
                    ' The parameter is comma-separated, and fields 1 and 2 become X and Y while
                    ' field 0 is ignored. For example "p,120,45" gives a left click at 120,45.
                    ' Fewer than three fields throw and are reported to the status bar.
                    Dim cPoints As String() = e.strParam1.Split(",")
                    GraphicsControl.Panel_MouseDown(plugin, New MouseEventArgs(MouseButtons.Left, 1, CInt(cPoints(1)), CInt(cPoints(2)), 0))
                Case "UseRawVideoFiles"
                    Dim strFilename As String = e.strParam1

                    Dim buffer As StringBuilder
                    buffer = New StringBuilder(256)
                    ' Only the directory part of the given file is passed to DirectoryChanged. The
                    ' dashboard still gets the full file name.
                    Call Filename_GetDirectory(strFilename, buffer)

                    DirectoryChanged(buffer.ToString)

                    ctlLiveModeDashBoard.SetUsingRawFiles(strFilename)

                Case "LoadRawFileForPost"
                    Dim strFilename As String = e.strParam1
                    Post_LoadRawFiles(strFilename, 0)
                Case "Play"
                    ctlPostProcessDashBoard.PlayForward_HotKey()
                Case "Stop"
                    ' Stop calls the same routine as Play, but only when the play mode is
                    ' non-zero, so nothing is called when playback is already stopped.
                    If LoadedTracks_GetPlayMode() <> 0 Then
                        ctlPostProcessDashBoard.PlayForward_HotKey()
                    End If
                Case "RefreshMarkerList"
                    ctlCaptureOutline.RefreshMe()
                Case "Redraw"
                    bDisplayedDataInvalid = True
                    RedrawGraphics(0, 0)
                Case "MainMarkerSet_Changed"
                    coRTex.Events.RaiseOnMainMarkerSetChanged()
                Case "LoadCapture..."
                    mnuLoadCapture_Action()
                Case "SaveCapture"
                    mnuSaveCapture_Action()
                Case "SaveCaptureAs..."
                    mnuSaveCaptureAs_Action(Nothing)
                Case "PropertyChanged"
                    ' The parameter is read as place, property, value. Only the ActivePane
                    ' Filename change acts, and a value that holds a comma is cut at that comma.
                    Dim param As String() = e.strParam1.Split(",")
                    Dim strPlace As String = param(0)
                    Dim strProperty As String = param(1)
                    Dim strNewValue As String = param(2)
                    If strPlace = "ActivePane" And strProperty = "Filename" Then
                        plugin.Content = strNewValue
                    End If
                ' This message is consumed with no action, so it is not forwarded to the plugins
                ' by Case Else.
                Case "Fusion Object Change"
                'this one is for non-Live mode Cortex
                Case "RefreshGUI", "UpdateGUI"
                    'this will cause the GUI to refresh nicely on the real time tab
                    Dim sRefreshMethodName = "RefreshMe"
                    If e.strMessage = "UpdateGUI" Then
                        sRefreshMethodName = "UpdateMe"
                    End If
                    'go through all forms in Cortex. For any forms that contain a pattern match for the first parameter, call that form's RefreshMe() routine
                    Dim sPattern As String = e.strParam1
                    Dim fields As System.Reflection.FieldInfo() = Me.GetType.GetFields()
                    For Each field As Reflection.FieldInfo In fields
                        'If the name of this form matches the regular expression
                        '   define in  the first part of e.strParam1
                        If System.Text.RegularExpressions.Regex.IsMatch(field.Name, sPattern) Then
                            'call that form's RefreshMe() routine
                            Dim bRefreshSuccessful As Boolean = False
                            Dim methodinfos As System.Reflection.MethodInfo() = field.FieldType.GetMethods()
                            For Each methodinfo As System.Reflection.MethodInfo In methodinfos
                                If methodinfo.Name = sRefreshMethodName AndAlso methodinfo.GetParameters.Length = 0 Then
                                    ' A failure on one field is reported and the loop moves on to
                                    ' the next matching field. A field holding Nothing makes
                                    ' Invoke throw, which is reported the same way.
                                    Try
                                        methodinfo.Invoke(field.GetValue(Me), Nothing)
                                        bRefreshSuccessful = True
                                    Catch ex As Exception
                                        SetStatusBarText("Exception invoking " + sRefreshMethodName + " for plugin: " + ex.Message, True)
                                    End Try
                                    Exit For
                                End If

                            Next

                        End If

                    Next

                    If sRefreshMethodName = "RefreshMe" Then
                        Me.ctlMainMarkerSetSelector.RefreshMe()
                    Else
                        Me.ctlMainMarkerSetSelector.UpdateMe()
                    End If

                Case Else
                    m_PluginManager.SendMessageToPlugins(e, Nothing)

            End Select

        Catch ex As Exception
            SetStatusBarText("The following error ocurred while receiving a message from plugin " + plugin.Name + ".  Message: " + e.strMessage + "  Error:" +
                             Err.Description, True)
        End Try

    End Sub

    Public Sub Presentation_UpdateSlide()

    End Sub

    Public Sub Presentation_MakeSlide()
        ctlMotionComposer.MakeSlide(Nothing)
    End Sub

    ''' <summary>
    ''' Returns the first tab whose text equals the caption, ignoring case under Option Compare
    ''' Text, or Nothing when no tab matches.
    ''' </summary>
    Private Function TabPageFromCaption(ByVal tc As DevComponents.DotNetBar.TabControl, ByVal strCaption As String) As DevComponents.DotNetBar.TabItem
        Dim ti As DevComponents.DotNetBar.TabItem

        For Each ti In tc.Tabs
            If ti.Text = strCaption Then
                Return ti
            End If
        Next

        Return Nothing

    End Function

    Private Sub floater_EndDocking(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UpdatePanelTabs()
    End Sub

    Private Sub floater_BeginFloating(ByVal sender As Object, ByVal e As System.EventArgs)
        ' We are here because the floater is about to float.
        Dim fl As DockingControls.IFloater = CType(sender, DockingControls.IFloater)
        Dim tiToRemove As DevComponents.DotNetBar.TabItem
        tiToRemove = TabPageFromCaption(LiveModeTabs, fl.Caption)
        Dim i As Integer = LiveModeTabs.Tabs.IndexOf(tiToRemove)
        LiveModeTabs.Tabs.Remove(tiToRemove)

    End Sub

    Private Sub LoadPlugins()

        ' The message handler is attached before any plugin is loaded or created, so events raised
        ' from then on reach the router above.
        AddHandler m_PluginManager.EventToHost, AddressOf PluginManager_ReceiveMessageFromPlugin

        Dim sPluginPath As String = My.Application.Info.DirectoryPath & "\Plugins\"
        m_PluginManager.LoadPlugins(sPluginPath)

        Dim oType As Type ' type object.
        Dim plugin = New cPlugin

        Try
            ' The first pass creates each panel type inside the live-mode tabs. The second adds a
            ' Data View menu item for each pane type, so a type that implements both is handled by
            ' both passes. An exception stops the remaining types and is shown in a message box.
            For Each oType In m_PluginManager.listTypes
                If GetType(MACTypes.IPanel).IsAssignableFrom(oType) Then
                    plugin = m_PluginManager.CreatePlugin(oType, LiveModeTabs)
                    ' The plugin name comparison ignores case, so "camtest" also turns on
                    ' streaming error display.
                    If plugin.Name = "CamTest" Then
                        Cameras_ShowStreamingErrors(1)
                    End If
                ElseIf (GetType(MACTypes.IButton).IsAssignableFrom(oType)) Then

                End If
            Next

            For Each oType In m_PluginManager.listTypes
                If GetType(MACTypes.IPane).IsAssignableFrom(oType) Then
                    Dim oMenuItem As New ToolStripMenuItem(oType.Name, Nothing, AddressOf m_PluginManager.PluginPaneMenu_Click)

                    Me.DataViewToolStripMenuItem.DropDownItems.Add(oMenuItem)
                End If

            Next
            HotKeyTaskList.UpdatePluginPaneList()
        Catch ex As Exception
            Windows.Forms.MessageBox.Show("The following exception was encountered while adding a plugin to the interface: " & ex.Message)
        End Try

    End Sub


    Private Sub StatusStrip1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusStrip1.DoubleClick
        ' Double-clicking toggles the log popup. It is shown when hidden or minimized and closed
        ' otherwise.
        If ((Not StatusBarLogPopup.Visible) Or StatusBarLogPopup.WindowState = FormWindowState.Minimized) Then
            StatusBarLogPopup.LoadOrPop(Nothing)
        Else
            StatusBarLogPopup.Close()
        End If
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' call this here so that controls marked "Visible=False" set to visible for rendering
            PostInitializeComponent()
            If PLAYER_MODE_STANDALONE Then
                SplashScreen.SetLoadStatus("Loading Presentation Data (this can take a while)")
                SetProgramMode(PRESENTATIONMODE)
                ' The first command-line argument is loaded only when it ends in xml, ignoring
                ' case. With no arguments, the first *.xml that Dir finds in the data folder
                ' beside the executable is loaded, and that folder becomes the current directory.
                ' When none is found, nothing is loaded.
                If My.Application.CommandLineArgs.Count > 0 Then
                    Dim strFile As String = My.Application.CommandLineArgs.Item(0)
                    If Not strFile = "" Then
                        If strFile.EndsWith("xml", StringComparison.InvariantCultureIgnoreCase) Then
                            Me.ctlMotionComposer.LoadProject(strFile)
                        End If
                    End If
                Else
                    Dim sPath As String = My.Application.Info.DirectoryPath
                    If Not sPath.EndsWith("\") Then
                        sPath += "\"
                    End If
                    sPath += "data"
                    Dim xmlFile As String = Dir(sPath + "\*.xml")
                    If xmlFile <> "" Then
                        Directory.SetCurrentDirectory(sPath)
                        xmlFile = sPath + "\" + xmlFile
                        Me.ctlMotionComposer.LoadProject(xmlFile)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("An error was encountered while loading the main form: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the left panel also disables every control inside it, so each freeze needs a
    ''' matching ThawPanelContainer.
    ''' </summary>
    Public Sub FreezePanelContainer()
        PanelMainLeft.Enabled = False
    End Sub

    Public Sub ThawPanelContainer()
        PanelMainLeft.Enabled = True
    End Sub

    Friend Sub InternalError(ByVal errMes As String)
        MessageBox.Show(errMes)
    End Sub

    Private Sub MainForm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        Dim i As Integer
        ' After a move, every visible pane of type AVI redraws the main display's current frame.
        ' This happens only once initialization is done and graphics are enabled.
        If g_bInit And m_bGraphicsEnabled Then
            For i = 1 To 4
                If (GraphicsControl.GetPaneByIndex(i).Visible) Then
                    If GraphicsControl.GetPaneDataType(i) = TYPE_AVI Then
                        EVaRT_dll_Declarations.ViewVideo_DrawFrame(EVaRT_dll_Declarations.MainDisplay_GetFrameNumber)
                    End If
                End If
            Next
        End If
    End Sub

    Public Function QuerySaveCurrentCapture() As System.Windows.Forms.DialogResult
        ' Asks about manifest, marker sets and data together.
        Return QuerySaveCurrentCapture(True, True, True)

    End Function


    'If a capture is loaded and edited, ask if it should be saved.
    '
    'This function should be called before any command that causes a capture
    '   to be overwritten.
    '
    '   Using the params, you specify which portions of the capture you are
    '   editing: manifest info, marker sets, data
    'if any element of capture portions are edited, we should prompt to save
    '
    'Params: the overload without params passes true for all. They are transformed
    '   to ints for the Orion call
    'bManifest: indicating if user might be editing manifest info
    'bMarkerSets: indicating if user might be editing marker sets
    'bData: indicating if user might be editing data
    ''' <summary>
    ''' Checks if need to save current data
    ''' </summary>
    ''' <param name="bManifest"></param>
    ''' <param name="bMarkerSets"></param>
    ''' <param name="bData"></param>
    ''' <returns></returns>
    Public Function QuerySaveCurrentCapture(bManifest As Boolean,
                                            bMarkerSets As Boolean,
                                            bData As Boolean) As DialogResult

        ' Standalone player mode never prompts. Otherwise a non-zero edited result shows the
        ' prompt. Yes saves and then returns OK, No returns OK without saving, and only Cancel
        ' returns Cancel. An unedited capture returns OK at once.
        If (PLAYER_MODE_STANDALONE) Then
            Return DialogResult.OK
        End If
        Dim bManifestInt As Integer
        ' The native call takes integers, so each flag is turned into 1 or 0.
        bManifestInt = IIf(bManifest, 1, 0)
        Dim bMarkerSetsInt As Integer
        bMarkerSetsInt = IIf(bMarkerSets, 1, 0)
        Dim bDataInt As Integer
        bDataInt = IIf(bData, 1, 0)
        Dim eResponse As MsgBoxResult
        If Not (Orion_Post_CaptureIsEdited(bManifestInt,
                                             bMarkerSetsInt,
                                             bDataInt) = 0) Then

            Dim s As String
            s = My.Resources.strACaptureIsAlreadyLoaded + ControlChars.NewLine + My.Resources.strDoYouWantToSave
            eResponse = MsgBox(s, MsgBoxStyle.YesNoCancel, Nothing)
            If eResponse = MsgBoxResult.Cancel Then
                Return DialogResult.Cancel
            ElseIf eResponse = MsgBoxResult.Yes Then
                Call mnuSaveCapture_Action()
            End If
        End If
        'let us continue
        Return DialogResult.OK

    End Function

    Public Sub UnloadTracks()
        ' The displayed data is marked invalid before unloading. Afterwards the caption, the
        ' capture changed event and the toolbar all reflect the unloaded state.
        bDisplayedDataInvalid = True

        LoadedTracks_UnloadAll()
        RefreshCaption()
        coRTex.Events.RaiseOnCaptureChanged()
        Me.PPToolStrip.RefreshMe()

    End Sub

End Class
