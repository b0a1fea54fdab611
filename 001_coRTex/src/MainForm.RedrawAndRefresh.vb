' Redraws the display panes and refreshes the form-wide interface after frame changes, data loads,
' selection changes and mode changes. RedrawGraphics is the central dispatcher. Given one data
' type, it redraws only that kind of view. Given 0, it refreshes the visible auxiliary windows,
' walks the four panes in post-processing or live order, and in live mode notifies plugins.
' ImportProject and ImportTracksFile wrap loading in before/after custom events, a save prompt and
' a wait cursor, then refresh panels and request redraws. The shared flag bDisplayedDataInvalid is
' set by NewTracksLoaded and cleared after a full post-mode redraw, which gates reruns of
' presentation data scripts.
Option Compare Text
Option Strict Off
Option Explicit On
Imports CortexTypes
Imports Microsoft.Win32
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Partial Friend Class MainForm
	Inherits SmartForm
	
	''' <summary>
	''' Keeps the first DirHistory entry equal to the working directory. When the history is empty,
	''' it creates the default data directory if needed and seeds the history with it.
	''' </summary>
	Private Sub RefreshDirectoryHistory()
        
        'This gets called once on startup and anytime properties are saved
        If DirHistory(0) Is Nothing Then
            'If this is the first time the program has been started on this machine, set directory history to data directory
            If Directory.Exists(DefaultDataDirectory) = False Then
                Directory.CreateDirectory(DefaultDataDirectory)
            End If
            ' The extra parentheses turn the argument into an expression, so a ByRef parameter of
            ' UpdateDirectoryHistory cannot write back into DefaultDataDirectory; the same applies
            ' to CurDir() below.
            UpdateDirectoryHistory((DefaultDataDirectory), True, True)

        Else

            'first directory in the list should always be the current directory
            If DirHistory(0) <> CurDir() Then UpdateDirectoryHistory((CurDir()), True, True)
        End If
		
	End Sub
	
	Public Sub Errorhandler()
		MsgBox("Error Occurred.  See ErrorLog.txt for details.", MsgBoxStyle.OkOnly, Nothing)
	End Sub
	
	''' <summary>
	''' Redraws views at the current frame. A nonzero iDataType redraws only views of that type,
	''' usually only if that type is displayed. The value 0 performs a full refresh of every visible
	''' pane. Reason decides whether presentation data scripts rerun. iDataType is ByRef but is
	''' never assigned here.
	''' </summary>
	Public Sub RedrawGraphics(ByRef iDataType As Integer, Optional ByVal Reason As Integer = 0)
		'Reason 0 = Unknown
		'Reason 1 = No special reason (Normal Redraw)
		'Reason 2 = Data has been updated (New Tracks, or RemoveSet from tracks
		
		Dim i As Integer
		Dim j As Integer
        Dim iPane, iPaneDataType, iFrame As Integer
		Dim iFrameSet As Integer
		
		'Make sure all the controls are initialized
		If m_bStarting Then Exit Sub
		If m_bExiting Then Exit Sub
		If Not m_bGraphicsEnabled Then Exit Sub
		
		Try
			' The frame is read once and pushed to SetDisplayedFrame, so every view drawn in this
			' call shows the same frame.
			iFrameSet = MainDisplay_GetFrameNumber()
			Call SetDisplayedFrame(iFrameSet)
			'2D Video Updates - Refreshes background image for 2d views
			If iDataType = TYPE_AVI Then
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_AVI) Then Exit Sub
				Call ViewVideo_DrawFrame(iFrameSet)
				
			ElseIf iDataType = TYPE_2D Then
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_2D) Then Exit Sub
				' This passes 1 as the second argument, while the full-refresh pane loops pass 0
				' for the same routine.
				Call TwoDDisplay_DrawFrame(iFrameSet, 1)
				'3D Updates
			ElseIf (iDataType = TYPE_3D) Or (GetMajorType(iDataType) = TYPE_3D) Then
				Call MainDisplay_AnimateFrame3D()
				For iPane = 1 To 4
                    iPaneDataType = GraphicsControl.GetPaneDataType(iPane)
                    If (iPaneDataType = TYPE_3D) Or (GetMajorType(iPaneDataType) = TYPE_3D) Then
                        ' For the same context, SetPane comes before DrawFrame3D; the two 3D pane
                        ' loops below keep this order.
                        MainDisplay_SetPane(GraphicsControl.GetPaneContextByIndex(iPane))
						Call MainDisplay_DrawFrame3D(GraphicsControl.GetPaneContextByIndex(iPane))
					End If
				Next iPane
			
			'XYZGraphs Updates
			ElseIf iDataType = TYPE_XYZ_GRAPHS Then
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_XYZ_GRAPHS) Then Exit Sub
				Call XYZGraphs_Redraw()
				'AnalysisGraphs Updates
			ElseIf iDataType = TYPE_ANALYSIS_GRAPHS Then 
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_ANALYSIS_GRAPHS) Then Exit Sub
				Call AnalysisGraphs_Redraw()
				'Analog Updates
			ElseIf iDataType = TYPE_ANALOG Then 
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_ANALOG) Then Exit Sub
				Call AnalogGraphs_Redraw()
				
			ElseIf iDataType = TYPE_ADD_GRAPHS Then
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_ADD_GRAPHS) Then Exit Sub
				Call ADDGraphs_Redraw()
			ElseIf iDataType = TYPE_KINETICS_GRAPHS Then 
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_KINETICS_GRAPHS) Then Exit Sub
				'KinGraphs can only show one markerset but more than one pane
				'so call the redraw routine once for each kingraph pane showing
				'kinimation
				For i = 1 To 4
                    If GraphicsControl.GetPaneDataType(i) = TYPE_KINETICS_GRAPHS Then
                        DoKinGraphsRedraw()
                        Exit For
                    End If
                Next i
            ElseIf iDataType = TYPE_PRESENTATION_GRAPHS Then 
				If Not GraphicsControl.DataTypeIsDisplayed(TYPE_PRESENTATION_GRAPHS) Then Exit Sub
				
				' The first presentation pane found triggers at most one script pass and one
				' redraw. Scripts run only for Reason 0 (unknown) or 2 (data updated), not for a
				' normal redraw (Reason 1).
				For i = 1 To 4
                    If GraphicsControl.GetPaneDataType(i) = TYPE_PRESENTATION_GRAPHS Then
                        If Reason = 0 Or Reason = 2 Then
                            'Only run the data scripts if we know that the tracks
                            'have changed
                            Static iDataScriptRuns As Integer = 1
                            For j = 0 To iDataScriptRuns - 1
                                Call g_GraphProperties.RunDataScript_Post()
                            Next j
                        End If
                        Call UserGraphs_Redraw()
                        Exit For
                    End If
                Next i
                
                ' Documents, web pages and solver statistics have nothing to redraw here.
            ElseIf (iDataType = TYPE_DOC) Or (iDataType = TYPE_WEB) Or (iDataType = TYPE_SOLVERSTATS_GRAPHS) Then
            ElseIf iDataType = 0 Then
                
                If ForcesForm.Visible Then
                    ForcesForm.UpdateData()
                End If
                
                If SeriesVsSeriesGraph_Form.Visible Then
                    UserGraphs_XY_Redraw()
                End If
                
                If ctlCameraTrackerPanel.Visible = True Then
                    ctlCameraTrackerPanel.UpdateInterface()
                End If
                
                If CamTrackCal_Wizard.Visible = True Then
                    CamTrackCal_Wizard.RefreshEncoderValues()
                End If
                
                If CamTrackCal_EncoderTable.Visible = True Then
                    CamTrackCal_EncoderTable.RefreshMe()
                End If
                
                If CamTrackCal_VerifyTable.Visible = True Then
                    CamTrackCal_VerifyTable.RefreshMe()
                End If
                
                If EventGraphsPopup.Visible = True Then
                    EventGraphsPopup.RefreshMe()
                End If
                
                ' Unlike the windows above, this runs without any visibility check.
                ctlDevicesPanel.UpdateAsyncDevicesReceivingStatus()
                
                'Post Processing Rendering Update
                
                'Draw all panes in Post Mode... currently Edit/Review/Post use same drawing order
                If (g_ProgramMode = POSTPROCESSMODE) Then
                    ' These flags make shared work happen once per call. For example, with panes 1
                    ' and 3 both 3D, pane 1 steps the animation, draws the video frame and draws
                    ' itself, while pane 3 only draws itself.
                    Dim bMainMarkerSetDrawn As Boolean
                    Dim bTwoDDisplayDrawn As Boolean
                    
                    bMainMarkerSetDrawn = False
                    bTwoDDisplayDrawn = False
                    
                    For iPane = 1 To 4
                        
                        ' Only visible panes among indexes 1 to 4 are drawn.
                        If GraphicsControl.GetPaneByIndex(iPane).Visible Then
                            
                            ' Switching on the major type sends subtypes to their base type's
                            ' drawing routine.
                            Select Case GetMajorType(GraphicsControl.GetPaneDataType(iPane))
                                Case TYPE_AVI
                                    If Not bTwoDDisplayDrawn Then
                                        Call ViewVideo_DrawFrame(iFrameSet)
                                        bTwoDDisplayDrawn = True
                                    End If
                                Case TYPE_2D
                                    Call TwoDDisplay_DrawFrame(iFrameSet, 0)
                                Case TYPE_3D
                                    If Not bMainMarkerSetDrawn Then
                                        Call MainDisplay_AnimateFrame3D()
                                        bMainMarkerSetDrawn = True
                                    End If
                                    If Not bTwoDDisplayDrawn Then
                                        Call ViewVideo_DrawFrame(iFrameSet)
                                        bTwoDDisplayDrawn = True
                                    End If
                                    MainDisplay_SetPane(GraphicsControl.GetPaneContextByIndex(iPane))
                                    MainDisplay_DrawFrame3D(GraphicsControl.GetPaneContextByIndex(iPane))
                                Case TYPE_XYZ_GRAPHS
                                    Call XYZGraphs_Redraw()
                                Case TYPE_ANALYSIS_GRAPHS
                                    Call AnalysisGraphs_Redraw()
                                Case TYPE_ANALOG
                                    Call AnalogGraphs_Redraw()
                                Case TYPE_KINETICS_GRAPHS
                                    Call DoKinGraphsRedraw()
                                Case TYPE_PRESENTATION_GRAPHS
                                    ' Scripts rerun when tracks were loaded since the last
                                    ' post-mode full redraw, or when the reason is unknown. Reason
                                    ' 2 alone does not trigger them here, unlike the single-type
                                    ' branch.
                                    If bDisplayedDataInvalid Or Reason = 0 Then
                                        Call g_GraphProperties.RunDataScript_Post()
                                    End If
                                    Call UserGraphs_Redraw()
                                Case TYPE_ADD_GRAPHS
                                    Call ADDGraphs_Redraw()
                            End Select
                        End If
                    Next iPane
                    
                    ctlPostProcessDashBoard.SetFrame(iFrameSet)
                    
                    ' The flag is cleared only after the loop, so every presentation pane in this
                    ' pass still sees it set. Later calls skip the scripts until NewTracksLoaded
                    ' sets it again.
                    bDisplayedDataInvalid = False
                    ' Returning here means post mode never sends the plugin Draw message below.
                    Exit Sub
                    
                Else 'Live Mode
                    
                    ' Live mode uses the same pane order, but refreshes its dashboard first and
                    ' redraws presentation panes without running data scripts.
                    Dim bMainMarkerSetDrawn As Boolean
                    Dim bTwoDDisplayDrawn As Boolean
                    
                    ctlLiveModeDashBoard.RefreshMe_FrameChanged()
                    
                    bMainMarkerSetDrawn = False
                    bTwoDDisplayDrawn = False
                    
                    For iPane = 1 To 4
                        
                        If GraphicsControl.GetPaneByIndex(iPane).Visible Then
                            iPaneDataType = GraphicsControl.GetPaneDataType(iPane)
                            
                            Select Case GetMajorType(iPaneDataType)
                                Case TYPE_AVI
                                    If Not bTwoDDisplayDrawn Then
                                        Call ViewVideo_DrawFrame(iFrameSet)
                                        bTwoDDisplayDrawn = True
                                    End If
                                Case TYPE_2D
                                    Call TwoDDisplay_DrawFrame(iFrameSet, 0)
                                Case TYPE_3D
                                    If Not bMainMarkerSetDrawn Then
                                        Call MainDisplay_AnimateFrame3D()
                                        bMainMarkerSetDrawn = True
                                    End If
                                    If Not bTwoDDisplayDrawn Then
                                        Call ViewVideo_DrawFrame(iFrameSet)
                                        bTwoDDisplayDrawn = True
                                    End If
                                    MainDisplay_SetPane(GraphicsControl.GetPaneContextByIndex(iPane))
                                    MainDisplay_DrawFrame3D(GraphicsControl.GetPaneContextByIndex(iPane))
                                Case TYPE_XYZ_GRAPHS
                                    Call XYZGraphs_Redraw()
                                Case TYPE_ANALYSIS_GRAPHS
                                    Call AnalysisGraphs_Redraw()
                                Case TYPE_ANALOG
                                    Call AnalogGraphs_Redraw()
                                Case TYPE_KINETICS_GRAPHS
                                    Call DoKinGraphsRedraw()
                                Case TYPE_PRESENTATION_GRAPHS
                                    Call UserGraphs_Redraw()
                                Case TYPE_ADD_GRAPHS
                                    Call ADDGraphs_Redraw()
                                    
                            End Select
                        End If
                    Next iPane
                End If
                
                'Do redraw of plugin windows
                '' Now sent to potential plugins
                
                Dim msg As String = CStr(iFrameSet)
                ' Plugins get the frame number as a decimal string; frame 120 is sent as "120".
                m_PluginManager.SendMessageToPlugins("Draw", msg, Nothing)
            Else
                ' Any other type is only reported in the status bar; nothing is thrown.
                SetStatusBarText("Unknown RedrawGraphics call: iDataType = " & CStr(iDataType), True)
            End If
            
        Catch ex As Exception
            ' The static counter persists across calls and is never reset. Exceptions with counts
            ' 0, 1 and 2 show message boxes, count 3 posts one status message, and later ones are
            ' silent.
            Static intCount As Integer = 0
            
            If intCount < 3 Then
                Dim s As String
                s = "ReDrawGraphics exception = " & ex.ToString
                MessageBox.Show(s)
            ElseIf intCount = 3 Then
                SetStatusBarText("Throttling RedrawGraphics exception message", True)
            End If
            
            intCount += 1
        End Try
        
    End Sub
	
	''' <summary>
	''' Fills the status bar fields from the current context and project. Zero, negative or
	''' unrecognized values show "--".
	''' </summary>
	Public Sub RefreshStatusBar()
        Dim iFrame As Integer
		Dim OrionUpAxis As Integer
		Dim o As System.Text.StringBuilder
		
		Try
			
			iFrame = Context_GetNumberOfFrames()
			
			If iFrame > 0 Then
				status_NUMBER_OF_FRAMES.Text = CStr(iFrame) & " " & My.Resources.Resources.strFrames
			Else
				status_NUMBER_OF_FRAMES.Text = "--"
			End If
			
			Dim fFrameRate As Single
			fFrameRate = Context_GetFrameRatef()
			
			If fFrameRate > 0 Then
				' CStr uses the default formatting for a Single, while the analog rate below is
				' fixed to two decimals; for example, 1000 becomes "1000.00".
				status_FRAMESPERSEC.Text = CStr(fFrameRate) & " " & My.Resources.Resources.strFPS
			Else
				status_FRAMESPERSEC.Text = "--"
			End If
			
			Dim fSampleRate As Single
			fSampleRate = Context_GetAnalogSampleRatef()
			
			If fSampleRate > 0 Then
                status_ANALOGSAMPLEPERSEC.Text = My.Resources.Resources.strAnalogTab & ": " & Format(fSampleRate, "#0.00") & " " & My.Resources.Resources.strHz
			Else
				status_ANALOGSAMPLEPERSEC.Text = "--"
			End If
			
			Dim UpAxis As Integer
			UpAxis = Project_GetUpAxis()
			
			' Up-axis codes 0, 1 and 2 map to the X, Y and Z resource strings.
			If UpAxis = 0 Then
				status_UPAXIS.Text = My.Resources.Resources.strXUp
			ElseIf UpAxis = 1 Then 
				status_UPAXIS.Text = My.Resources.Resources.strYUp
			ElseIf UpAxis = 2 Then 
				status_UPAXIS.Text = My.Resources.Resources.strZUp
			Else
				status_UPAXIS.Text = "--"
			End If
			
			' A buffer with capacity 256 is filled by Project_GetUnits. The same text goes to the
			' status field and to ctlXPanel.
			o = New System.Text.StringBuilder(256)
			Project_GetUnits(o)
			status_UNITS.Text = My.Resources.Resources.strUnits & ":" & o.ToString
            
			ctlXPanel.RefreshUnits((o.ToString))
			If ctlLiveModeDashBoard.m_RecordSettingsForm.Visible Then
				ctlLiveModeDashBoard.m_RecordSettingsForm.RefreshMe()
			End If
            
        Catch ex As Exception
            MessageBox.Show("RefreshStatusBar exception = " & ex.ToString)
        End Try

    End Sub
	
	''' <summary>
	''' Runs after a tracks load; ImportTracksFile calls it even when the load returned -1. It
	''' notifies plugins with the post capture filename, marks displayed data invalid and leaves
	''' live mode for post processing. It then refreshes panels and redraws five data types.
	''' </summary>
	Public Sub NewTracksLoaded()
		'Ok
        Try
            ' The buffer is sized to MAX_PATH so the native call can write a full path into it.
            Dim s As New StringBuilder(MAX_PATH)
            Orion_GetCaptureFilename(CAP_POST, s)
            Call m_PluginManager.SendMessageToPlugins("CAPTURE_LOADED", s.ToString, Nothing)

            ' RedrawGraphics reads this flag and clears it after its next post-mode full refresh,
            ' which reruns presentation data scripts.
            bDisplayedDataInvalid = True
            ' Live mode is switched to post-processing mode; presentation mode, which loads its
            ' slides' captures, is kept.
            If g_ProgramMode <> POSTPROCESSMODE AndAlso g_ProgramMode <> PRESENTATIONMODE Then
                ' The mode change happens before the refreshes and redraws below, so they run in
                ' the new mode.
                SetProgramMode(POSTPROCESSMODE)
            End If

            RefreshCaption()
            RefreshStatusBar()

            PostUndo_Reset()
            ForcesForm.RefreshMe()

            'Set Window back to Select Frames
            'Do before refreshing post settings because post settings un-sets SelectFrames
            With ctlSelectFrames
                ' Checking the remembered button and running its handler reapplies the
                ' select-frames state. PostSettings.RefreshMe later clears it, so this order
                ' matters.
                .m_SelectFrames(.m_iSelectFramesButton).Checked = True
                .SelectFrames_DoStuff((.m_iSelectFramesButton))
            End With

            PostSettings.RefreshMe() 'post settings uses midway
            TimeLinesForm.RefreshMe() 'frame selection form uses midway
            ctlCaptureOutline.RefreshMe() 'this is just a check for a checkbox
            If SnapToVMform.Visible Then
                SnapToVMform.Visible = False 'refresh doesn't really help. Just close it
            End If
            If AnalogPopup.Visible = True Then
                AnalogPopup.RefreshMe()
            End If

            If SettingsPopup.Visible = True Then
                SettingsPopup.RefreshMe()
            End If

            ' Only these five types are requested. Each returns early if not displayed, except 3D,
            ' which has no display check.
            RedrawGraphics(TYPE_XYZ_GRAPHS)
            RedrawGraphics(TYPE_3D)
            RedrawGraphics(TYPE_KINETICS_GRAPHS)
            RedrawGraphics(TYPE_ANALYSIS_GRAPHS)
            RedrawGraphics(TYPE_ADD_GRAPHS)

        Catch ex As Exception

            MessageBox.Show("NewTracksLoaded function exception thrown = " & ex.ToString)
        End Try

    End Sub
	
    ''' <summary>
    ''' Converts the recording frame count to timecode text for the live dashboard. The builder is
    ''' pre-filled with the template "00:00:00:0000" before the conversion writes into it. Refresh
    ''' repaints the label at once instead of waiting for the message loop.
    ''' </summary>
    Public Sub UpdateRecordingNumber()
        'Purpose: Update the record number
        Try
            Dim o As New System.Text.StringBuilder
            o.Append("00:00:00:0000")

            TimeCode_Frames2String(Recording_GetFrameCount(), o, 0)

            ctlLiveModeDashBoard.Label_RecordingNumber.Text = o.ToString()
            ctlLiveModeDashBoard.Label_RecordingNumber.Refresh()
        Catch ex As Exception
            MessageBox.Show("UpdateRecordingNumber exception = " & ex.ToString)
        End Try

    End Sub

	''' <summary>
	''' Disables setup and capture loading plus the marker-set menus, and freezes each listed
	''' control. Thaw re-enables exactly this set, so both must change together.
	''' </summary>
	Public Sub Freeze()
        'Ok
        'Purpose:
        'The purpose of this routine is to lock the program down so that
        'certain Menus and Controls are unavailable to the user when
        'the program is in some mode of acquisition or review.  Any time
        'where the Data modes are being changed, setups saved
        'capture or any other process where the program is taking CPU time
        'leaving these Menus enabled would invite bugs.

        mnuLoadCaptureLive.Enabled = False
        mnuLoadPartialSetup.Enabled = False
        mnuLoadSystemSetup.Enabled = False

        mnuNewMarkerSet.Enabled = False
        mnuAddMarkerSet.Enabled = False
        mnuRemoveMarkerSet.Enabled = False
        mnuReplaceMarkerSet.Enabled = False
        ctlLiveModeDashBoard.Freeze()
        ctlCamerasPanel.Freeze()
        ctlAnalogPanel.Freeze()
        ctlMainMarkerSetSelector.Freeze_Live()
        ctlLiveModeDashBoard.m_RecordSettingsForm.Freeze()

        TrackingObjectsForm.OrionObjects1.Freeze()
		g_GraphProperties.Freeze()
        PropSegmentEditor.Freeze()
    End Sub

    ''' <summary>
    ''' Enables and thaws the same menus and controls that Freeze disables, in the same order.
    ''' </summary>
    Public Sub Thaw()
        'Ok
        'Purpose:
        'This routine is the reverse of the Freeze subroutine.
        mnuLoadCaptureLive.Enabled = True
        mnuLoadPartialSetup.Enabled = True
        mnuLoadSystemSetup.Enabled = True

        mnuNewMarkerSet.Enabled = True
        mnuAddMarkerSet.Enabled = True
        mnuRemoveMarkerSet.Enabled = True
        mnuReplaceMarkerSet.Enabled = True
        ctlLiveModeDashBoard.Thaw()
        ctlCamerasPanel.Thaw()
        ctlAnalogPanel.Thaw()
        ctlMainMarkerSetSelector.Thaw_Live()
        ctlLiveModeDashBoard.m_RecordSettingsForm.Thaw()

        TrackingObjectsForm.OrionObjects1.Thaw()
		g_GraphProperties.Thaw()
        PropSegmentEditor.Thaw()
    End Sub

    ''' <summary>
    ''' Lighter lock for post processing. Capture load and close are disabled only when
    ''' SDK2_GetEnabled returns nonzero; the marker-set menus are always disabled.
    ''' </summary>
    Public Sub Freeze_Post()
		'Purpose:
		'The purpose of this routine is to lock the program down so that
		'certain Menus and Controls are unavailable to the user when
		'the program is in some mode of acquisition or review.  Any time
		'where the Data modes are being changed, setups saved
		'capture or any other process where the program is taking CPU time
		'leaving these Menus enabled would invite bugs.
		
		If SDK2_GetEnabled() <> 0 Then
			mnuLoadCapture.Enabled = False
			mnuCloseCapture.Enabled = False
		End If
		
		mnuNewMarkerSet.Enabled = False
		mnuAddMarkerSet.Enabled = False
		mnuRemoveMarkerSet.Enabled = False
		mnuReplaceMarkerSet.Enabled = False
		
		ctlMainMarkerSetSelector.Freeze_Post()
		
	End Sub
	
	''' <summary>
	''' Enables capture load and close unconditionally, whether or not Freeze_Post disabled them.
	''' </summary>
	Public Sub Thaw_Post()
		'Purpose:
		'This routine is the reverse of the Freeze subroutine.
		
		mnuLoadCapture.Enabled = True
		mnuCloseCapture.Enabled = True
		mnuNewMarkerSet.Enabled = True
		mnuAddMarkerSet.Enabled = True
		mnuRemoveMarkerSet.Enabled = True
		mnuReplaceMarkerSet.Enabled = True
		
        ctlMainMarkerSetSelector.Thaw_Post()

    End Sub
    ''' <summary>
    ''' Returns 1 for True and 0 for False, as a Short.
    ''' </summary>
    Private Function BoolToInt(ByRef bValue As Boolean) As Short
        If bValue Then
            BoolToInt = 1
        Else
            BoolToInt = 0
        End If

    End Function

    ''' <summary>
    ''' Returns False only for 0; any other value, such as -1 or 5, gives True.
    ''' </summary>
    Private Function IntToBool(ByRef iValue As Short) As Boolean
        If iValue = 0 Then
            IntToBool = False
        Else
            IntToBool = True
        End If
    End Function

    ''' <summary>
    ''' Reacts to a change of selection in the capture outline. It closes visible editors that
    ''' cannot edit the newly selected type and notifies dependent windows, plugins, gizmos and
    ''' application control. It then requests a redraw and returns focus to the graphics area.
    ''' </summary>
    Public Sub SelectionChanged()
        'Ok

        Dim TypeToClick As Integer
        Dim sf As SmartForm
        Dim sfe As SmartEditor

        Try
            If m_bExiting Then Exit Sub 'Don't Do Anything if we are exiting

            TypeToClick = ctlCaptureOutline.GetTypeToClick()

            ' Editors are found by a type test among the registered smart forms; other forms are
            ' skipped.
            For Each sf In m_SmartFormRegistry
                If TypeOf sf Is SmartEditor Then
                    sfe = CType(sf, SmartEditor)
                    If sfe.Visible AndAlso (Not sfe.EditsDataType(TypeToClick)) Then
                        sfe.Close()
                    End If
                End If
            Next

            If IdentifyPopup.Visible Then
                IdentifyPopup.SelectionChanged()
            End If

            If SnapToVMform.Visible Then
                SnapToVMform.SnapToMarkersChanged() 'This is the same call that "Needs To React to Main Set Change"
            End If

            If VMdefnForm.Visible Then
                VMdefnForm.DefinitionMarkersChanged() 'This is the same call that "Needs To React to Main Set Change"
            End If

            If AnalysisForm.Visible Then
                AnalysisForm.SelectionChanged()
            End If

            If frmJointEditor.Visible Then
                frmJointEditor.RefreshMe()
            End If

            If StabilizeMarkersPopup.Visible Then
                StabilizeMarkersPopup.SelectionChanged()
            End If

            ctlCaptureOutline.SelectionChanged()

            m_PluginManager.SendMessageToPlugins("SelectionChanged", "", Nothing)

            GizmoManager_SelectionChanged()

            ApplicationControl.SelectionChanged()

            MainDisplay_RequestRedraw2(0, 7)

            ' The control is focused first, then pane 0, so keyboard input lands in the graphics
            ' area after a selection.
            GraphicsControl.Focus()
            GraphicsControl.GetPaneByIndex(0).Focus()

        Catch ex As Exception
            MessageBox.Show("MainForm SelectionChanged exception thrown = " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Every kinetics redraw path in RedrawGraphics goes through this wrapper.
    ''' </summary>
    Private Sub DoKinGraphsRedraw()
        KinGraphs_Redraw()
    End Sub

    ''' <summary>
    ''' Raises the form with Select, BringToFront, Activate and Focus, then retries Activate and
    ''' Focus once if the form still lacks focus.
    ''' </summary>
    Public Sub TakeFocus()
        MyBase.Select()
        BringToFront()
        Activate()
        Focus()
        ' Focus() can run a field's lost-focus handler whose message box takes the focus away.
        If Not ContainsFocus Then
            Activate()
            Focus()
        End If
    End Sub

    ''' <summary>
    ''' Points the live dashboard at raw files. A non-empty name also sends the filename, switches
    ''' to live mode and reports in the status bar. An empty name only resets and refreshes.
    ''' </summary>
    Public Sub UseTheseRawVideoFiles(ByRef strFilename As String)
        Dim s As New System.Text.StringBuilder(256)
        DirectoryChanged(CurDir())

        RefreshCaption()
        SetVideoFilename(strFilename)
        ' The event is raised after SetVideoFilename, so listeners read the source after the
        ' filename is set.
        coRTex.Events.RaiseOnCollectionSourceChanged(RawData_GetSource())

        ctlLiveModeDashBoard.SetUsingRawFiles(strFilename)
        ctlLiveModeDashBoard.RefreshMe()
        ForcesForm.RefreshMe()

        If strFilename <> "" Then
            ctlLiveModeDashBoard.SendFilename()
            If g_ProgramMode <> LIVEMODE Then
                SetProgramMode(LIVEMODE)
            End If

            SetStatusBarText("Using raw files: " & strFilename, True)
        End If

        ' The analog popup refreshes only when analog data is displayed and the popup is visible.
        If GraphicsControl.DataTypeIsDisplayed(TYPE_ANALOG) Then
            If AnalogPopup.Visible = True Then
                AnalogPopup.RefreshMe()
            End If
        End If

        Call RefreshStatusBar()
    End Sub

    Public Sub Refresh_NewMarkerSet()
        ctlMainMarkerSetSelector.RefreshMe()
        MainDisplay_RequestRedraw(-1)
    End Sub

    ''' <summary>
    ''' Returns 0 on success and 1 on cancel, load failure or exception; bQuiet suppresses the
    ''' message boxes. BEFORE_LOAD_PROJECT always fires, but AFTER_LOAD_PROJECT fires only on
    ''' success because every failure path returns first.
    ''' </summary>
    Public Function ImportProject(ByRef strFilename As String, Optional ByVal bQuiet As Boolean = False) As Integer
        Dim iResult As Integer
        Dim sfActive As System.Windows.Forms.Form
        Dim cursorOriginal As System.Windows.Forms.Cursor
		
        cursorOriginal = System.Windows.Forms.Cursor.Current
		CustomEventManager.HandleEvent(CustomEventManager.CustomEvent.BEFORE_LOAD_PROJECT)
		
        Try
            
            ' A cancel in the save prompt returns 1 before anything is unloaded or disconnected.
            If QuerySaveCurrentCapture(True, True, True) = System.Windows.Forms.DialogResult.Cancel Then
                Return 1
            End If
            
            ' Unless raw files are the source, the live connection is dropped before loading; the
            ' same check repeats after the refreshes below.
            If (RawData_GetSource() <> SOURCE_RAWFILES) Then
                ctlLiveModeDashBoard.Disconnect()
            End If
            
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            'Open up the file
            iResult = Project_Load(strFilename)
            
            ' The cursor is restored right after Project_Load, whether or not the load succeeded.
            System.Windows.Forms.Cursor.Current = cursorOriginal
            
            If iResult <> 0 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                
                If bQuiet = False Then
                    MsgBox("Error loading project file: " & strFilename & "." & vbCrLf & "See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
                End If
                
                ' On failure, marker set 0 is unloaded before returning 1.
                MarkerSet_Unload((0))
                Return 1
            End If
            
            g_ImportedLegacyPrjFileName = strFilename
            Post_bVMsHaveBeenCalculated(0)
            
            ctlCamerasPanel.RefreshMe()
            ctlAnalogPanel.RefreshMe()
            
            m_PluginManager.SendMessageToPlugins("ProjectLoaded", strFilename, Nothing)
            
            ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
            
            ctlMainMarkerSetSelector.RefreshMe()
            ctlCaptureOutline.RefreshMe()
            
            NewSubject.RefreshMe()
            TimeLinesForm.Update()
            SettingsPopup.RefreshMe()
            ctlDevicesPanel.RebuildMe()
            RefreshStatusBar()
            RefreshCaption()
            If (RawData_GetSource() <> SOURCE_RAWFILES) Then
                ctlLiveModeDashBoard.Disconnect()
            End If
            
            ' The raw-files state on the dashboard is cleared after the project loads.
            ctlLiveModeDashBoard.SetUsingRawFiles("")
            
            Camera_SetAsSelected(0)
            
            EventDefPopup.AutoCompileScripts(True)
            
            sfActive = System.Windows.Forms.Form.ActiveForm
            
            Activate()
            
            MainDisplay_RequestRedraw(-1)
            
            System.Windows.Forms.Cursor.Current = cursorOriginal
            
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = cursorOriginal
            If bQuiet = False Then
                MessageBox.Show("Load this project " & ex.ToString)
            End If
            Return 1
        End Try
        
        ' This is reached only on the success path, after the Try, so the main marker set event,
        ' the return value 0 and the after-load event all belong to success.
        Call coRTex.Events.RaiseOnMainMarkerSetChanged()
        ImportProject = 0
		
		CustomEventManager.HandleEvent(CustomEventManager.CustomEvent.AFTER_LOAD_PROJECT)
	End Function
	
	''' <summary>
	''' Returns the frame count from LoadTracksFile, or -1 if that load fails. After a caught
	''' exception it returns 0. When the save prompt is cancelled, it returns the frame count of the
	''' tracks already loaded. Playback is stopped for the load and its mode restored afterwards.
	''' </summary>
	Friend Function ImportTracksFile(ByVal fileName As String, Optional ByVal bQuerySaveChanges As Boolean = True, Optional ByVal bQuiet As Boolean = False) As Integer
		' Imports tracks file and returns number of frames in file.
		' Ignores changed tracks.
		' Returns -1 if there is an error
		Dim iPlayMode As Integer
		Dim cursorOriginal As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
		Dim iNumFramesInFile As Integer = 0
		
		CustomEventManager.HandleEvent(CustomEventManager.CustomEvent.BEFORE_LOAD_TRACKS)
		
		Try
			
			If bQuerySaveChanges Then
				If QuerySaveCurrentCapture(False, False, True) = System.Windows.Forms.DialogResult.Cancel Then
					' On cancel the existing tracks stay loaded, and this early return skips
					' AFTER_LOAD_TRACKS.
					Return LoadedTracks_GetNumberOfFrames()
				End If
			End If
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			' The play mode is saved before stopping so it can be restored after loading.
			iPlayMode = LoadedTracks_GetPlayMode()
			
			LoadedTracks_StopPlayAndWait()
            ' Pending window messages run after playback stops and before the file loads; the wait
            ' cursor is then set again.
            System.Windows.Forms.Application.DoEvents()
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			
			iNumFramesInFile = LoadTracksFile(fileName)
			
			' On -1, a message is shown and the capture-changed event is raised. Flow still
			' continues to NewTracksLoaded, and -1 is returned.
			If iNumFramesInFile = -1 Then
                If bQuiet = False Then
                    MsgBox("Error loading tracks file.", MsgBoxStyle.OkOnly, Nothing)
                End If
                coRTex.Events.RaiseOnCaptureChanged()
			End If
			
            Call NewTracksLoaded()
			
			ctlPostProcessDashBoard.Invalidate()
			LoadedTracks_SetPlayMode(iPlayMode)

            g_ImportedLegacyTrxFileName = fileName
		Catch ex As Exception

            If bQuiet = False Then
                InternalError("Exception in LoadThisTracksFile: " & ex.Message)
            End If

			' A caught exception yields 0 rather than -1.
			iNumFramesInFile = 0
        Finally
            ' The original cursor is restored on every exit, including the cancel return.
            System.Windows.Forms.Cursor.Current = cursorOriginal
        End Try

		' Runs after success, after a -1 load failure or after a caught exception, but not after a
		' cancelled save prompt.
		CustomEventManager.HandleEvent(CustomEventManager.CustomEvent.AFTER_LOAD_TRACKS)
		
		Return iNumFramesInFile
    End Function

#Region "Properties"
    'Main Menus

#End Region 'Properties
End Class
