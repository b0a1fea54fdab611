' Walks the user through calibrating one kite camera in steps: choosing a reason, picking the
' studio camera and encoder, entering T-frame thresholds, setting offsets, choosing a focus/zoom
' position, collecting frames and committing a table entry. m_iPage holds the current page.
' Next_Btn_Click and Prev_Btn_Click move between pages and make each step's CamTrackCal_ and
' KiteCal_ calls, then UpdateControlsForPage shows at most one page panel and sets the buttons.
' LoadOrPop must run first: it records the camera, the ceiling marker set and the optional
' diagnostic, and it caches the three offset sets, which are pushed back when the user confirms
' cancelling a started calibration from the close box. Closing never disposes the form; it is only
' hidden.
Option Strict Off
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Text
Imports DevComponents.DotNetBar
Imports CortexTypes
Imports EVaRT_dll_Declarations
Imports Microsoft.VisualBasic

Partial Friend Class KiteCal_Wizard
    Inherits SmartForm

    Private WithEvents CameraOffset_Undo As System.Windows.Forms.Button
    ''' <summary>
    ''' Six text boxes hold the base offset as X, Y, Z, RX, RY, RZ, and PushOffsetsIntoDLL reads
    ''' them into indices 0 to 5 in that order when pushing UI values.
    ''' </summary>
    Private WithEvents BaseOffset_RX As MyTextEdit
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents Label32 As System.Windows.Forms.Label
    Private WithEvents Label33 As System.Windows.Forms.Label
    Private WithEvents BaseOffset_Z As MyTextEdit
    Private WithEvents Label34 As System.Windows.Forms.Label
    Private WithEvents Label36 As System.Windows.Forms.Label
    Private WithEvents BaseOffset_RZ As MyTextEdit
    Private WithEvents BaseOffset_X As MyTextEdit
    Private WithEvents BaseOffset_Y As MyTextEdit
    Private WithEvents BaseOffset_RY As MyTextEdit
    Private WithEvents Label37 As System.Windows.Forms.Label

Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()
    Me.HandleClosing = False
End Sub

#Region "Variables and Properties"

    ''' <summary>
    ''' Offsets read when the wizard loads. Each array has six elements (upper bound 5), in the X,
    ''' Y, Z, RX, RY, RZ order that PushOffsetsIntoDLL uses.
    ''' </summary>
    Private m_CachedDefaultOffset() As Double = New Double(5) {}
    Private m_CachedBaseOffset() As Double = New Double(5) {}
    Private m_CachedStudioOffset() As Double = New Double(5) {}


    Private m_TFrameIndex As Integer = 0
    ''' <summary>
    ''' Four rows of three values each (upper bounds 3 and 2), handed as they stand to
    ''' KiteCal_SetTFrameMeasurements when Next leaves the T-frame page.
    ''' </summary>
    Private m_TFrame_Measurements_Large As Single(,) = New Single(3, 2) {}
    Private m_TFrame_Measurements_Small As Single(,) = New Single(3, 2) {}

    Private m_bCachedQuietMode As New Stack(Of Integer)

#End Region

#Region "LoadOrPop"


''' <summary>
''' Loads for the camera selected in the UI, with no diagnostic and the first main marker set of the
''' current context as the ceiling set. With no diagnostic, Initialize opens on initial setup and
''' skips the reason choice.
''' </summary>
Public Overrides Sub LoadOrPop(Optional ParentWindow As System.Windows.Forms.Form = Nothing)
    m_KiteCamera = GetSelectedCamera()
    m_Diagnostic = Nothing
    m_CeilingMS = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
    ' The offset getters run only while this camera is the current kite calibration camera, and
    ' the selection is reset to -1 right after; PushOffsetsIntoDLL brackets its setters the same
    ' way.
    Kite_SetCurrentKiteCameraCal(m_KiteCamera)
    KiteCal_GetDefaultOffset(m_CachedDefaultOffset)
    KiteCal_GetBaseOffset(m_CachedBaseOffset)
    KiteCal_GetStudioOffset(m_CachedStudioOffset)
    Kite_SetCurrentKiteCameraCal(-1)
    MyBase.LoadOrPop(ParentWindow)
End Sub

''' <summary>
''' A non-null Diagnostic makes Initialize open on the reason choice page and lets the
''' slipped-reason route pass it on to KiteRefinement.
''' </summary>
Public Overloads Sub LoadOrPop(iKiteCamera As Integer, iCeilingMS As Integer, Diagnostic As LiveStreamDiagnostic, Optional ParentWindow As System.Windows.Forms.Form = Nothing)
    m_KiteCamera = iKiteCamera
    m_Diagnostic = Diagnostic
    m_CeilingMS = iCeilingMS
    Kite_SetCurrentKiteCameraCal(iKiteCamera)
    KiteCal_GetDefaultOffset(m_CachedDefaultOffset)
    KiteCal_GetBaseOffset(m_CachedBaseOffset)
    KiteCal_GetStudioOffset(m_CachedStudioOffset)
    Kite_SetCurrentKiteCameraCal(-1)
    MyBase.LoadOrPop(ParentWindow)
End Sub

#End Region

Public ReadOnly Property KiteBeingCalibrated() As Integer
    Get
        Return m_KiteCamera
    End Get
End Property


''' <summary>
''' Returns True when the click was consumed, which happens only while the calibration is adding
''' centroids by mouse and no modifier is held. Any other click, or an exception (which is
''' reported), returns False so the caller can handle the click.
''' </summary>
Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean

    Try
        If CamTrackCal_GetAddingCentroidsByMouse() <> 0 Then
            If e.HasModifier = False Then
                ' Put point in spot
                CamTrackCal_AddCentroidByMouse(e.X, e.Y)

                ' A hidden wizard still records the point but is not refreshed.
                If (Me.Visible) Then
                    Me.RefreshMe()
                End If


                Return True
            End If
        End If

    Catch ex As Exception
        MessageBox.Show("CreateLinksPopup.Image_MouseDown = " & ex.ToString)
    End Try
    Return False
End Function
''' <summary>
''' The setter keeps the check box in step, and Initialize copies the stored flag back into the
''' check box on each load.
''' </summary>
Public Property AutoRecord() As Boolean
    Get
        Return m_bAutoRecord
    End Get
    Set(value As Boolean)
        m_bAutoRecord = value
        cbAutoRecord.Checked = value
    End Set
End Property


''' <summary>
''' Initialize runs before RefreshMe so the page, size and per-load fields are set before drawing.
''' </summary>
Protected Overrides Sub RefreshForLoadOrPop()
    Initialize()
    RefreshMe()
End Sub

''' <summary>
''' In quiet mode no box is shown and Yes is returned, so callers go ahead with the cancel.
''' Otherwise the prompt names the encoder position when CamTrackCal_GetEncoderValuesBeingCalibrated
''' returns 0; for example, Lens 3 and Encoder 120 give "Cancel calibration of encoder position [3,
''' 120]?".
''' </summary>
Private Function ShowCancelMessage() As MsgBoxResult
    Dim Msg As String
    If (Popups_GetQuietMode() <> 0) Then
        Return MsgBoxResult.Yes
    End If

    Msg = "Cancel calibration?"

    Dim Lens As Integer
    Dim Encoder As Integer
    If CamTrackCal_GetEncoderValuesBeingCalibrated(Lens, Encoder) = 0 Then
        Msg = "Cancel calibration of encoder position [" & Lens & ", " & Encoder & "]?"
    End If

    Return MsgBox(Msg, MsgBoxStyle.YesNo, "Camera Tracking")
End Function

''' <summary>
''' e.Cancel is always set, so the form stays alive: it is hidden, or kept open when the user
''' declines to cancel a started calibration. On a confirmed cancel, the offsets cached by LoadOrPop
''' are pushed back before CamTrackCal_Cancel, which undoes offset changes pushed during the wizard.
''' </summary>
Private Sub KiteCal_Wizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    Dim bHide As Boolean = True
    If CamTrackCal_IsStarted() Then
        If ShowCancelMessage() = MsgBoxResult.Yes Then
            StopAutoRecord()

            PushOffsetsIntoDLL(True, True, True, eOffsetSource.CACHED_VALUES)

            CamTrackCal_Cancel()
        Else
            bHide = False
        End If
    End If

    If bHide Then
        Me.Hide()
    End If
    e.Cancel = True
End Sub

''' <summary>
''' Resets the per-load state: the studio camera name and encoder port, panel positions, starting
''' page, window size, and the counters and check boxes read from the calibration.
''' </summary>
Private Sub Initialize()
    bCreated = True
    m_bClosingByFinishButton = False

    ' Create temporary string 
    Dim tempString As New StringBuilder(260)

    ' Fill with Video Device
    Kite_GetRefVideoDevice(m_KiteCamera, tempString)

    ' When no reference video device is stored for the camera, the selected pane's extension is
    ' used instead, but only if that pane shows a 3D reference camera; otherwise the name stays
    ' empty.
    If tempString.ToString.Length = 0 Then
        ' If not name, use video device from 3D pane.
        Dim iPaneIndex As Integer = MainForm.GraphicsControl.GetSelectedPaneIndex()
        Dim iFT As Integer = MainForm.GraphicsControl.GetPaneDataType(iPaneIndex)
        If iFT = TYPE_3D_REFCAMERA Then
            tempString.Insert(0, MainForm.GraphicsControl.GetPaneDataTypeExtension(iPaneIndex))
        End If
    End If

    m_StudioCameraToUse = tempString.ToString()

    Kite_GetEncoderPort(m_KiteCamera, tempString)
    m_EncoderToUsePort = tempString.ToString()

    ' Set all the locations of controls

    AlignControls(Me.ChoicesPanel, Me.InitialSetup)
    AlignControls(Me.ChoicesPanel, Me.SetupLFrame)
    AlignControls(Me.ChoicesPanel, Me.SetupOffsets)
    AlignControls(Me.ChoicesPanel, Me.CollectData)
    AlignControls(Me.ChoicesPanel, Me.Finish)
    AlignControls(Me.ChoicesPanel, Me.SelectFocusZoom)
    AlignControls(Me.ChoicesPanel, Me.RedoBase)

    ' Without a diagnostic there is no reason choice, so the choice is cleared and the wizard
    ' opens on initial setup, where UpdateControlsForPage then disables Prev.
    If (m_Diagnostic Is Nothing) Then
        m_rbChoiceMade = Nothing
        m_iPage = PAGE_INITIAL_SETUP
    Else
        m_iPage = PAGE_KITE_CHOICE

    End If

    UpdateControlsForPage()

    ' Sizes the window around ChoicesPanel with equal margins. For example, Left 8, Width 400 and
    ' a frame border of 3 give 2*8 + 400 + 2*3 = 422 pixels; the height ends 10 pixels below
    ' Next_Btn, plus the caption and border.
    Me.Width = 2 * ChoicesPanel.Left + ChoicesPanel.Width + 2 * SystemInformation.FixedFrameBorderSize.Width
    Me.Height = 10 + Next_Btn.Bottom + SystemInformation.CaptionHeight + SystemInformation.FixedFrameBorderSize.Height


    m_nFrames = 0
    m_fAvgResidual = 0

    NumberOfFrames_txt.Text = m_nFrames
    AvgResidual_txt.Text = m_fAvgResidual
    ManualID_CheckBox.Checked = (CamTrackCal_GetManualID() <> 0)
    IdealLens_CheckBox.Checked = (CamTrackCal_GetIdealizedLens() <> 0)
    cbAutoRecord.Checked = m_bAutoRecord

    AddFrames_TextBox.Visible = True
    ManuallyID_TextBox.Visible = False

    Dim iRed As Integer
    Dim iGreen As Integer
    Dim iBlue As Integer

    ' The button shows the frame colour the calibration reports, read as three integer components.
    CamTrackCal_GetFrameColor(iRed, iGreen, iBlue)
    btnColor.BackColor = Color.FromArgb(iRed, iGreen, iBlue)
End Sub

''' <summary>
''' Moves a page panel onto ChoicesPanel's top-left corner. Initialize stacks every page this way,
''' so UpdateControlsForPage can switch pages by visibility alone.
''' </summary>
Private Sub AlignControls(ControlToAlginWith As Control, ControlToAlign As Control)
    ControlToAlign.Top = ControlToAlginWith.Top
    ControlToAlign.Left = ControlToAlginWith.Left
End Sub

''' <summary>
''' Advances one step from m_iPage and does that step's work. When a step fails (missing encoder,
''' non-numeric thresholds, a start or collection failure), m_iPage is left or reset so the same
''' page shows again. UpdateControlsForPage and RefreshMe then run for whatever page results.
''' </summary>
Private Sub Next_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Btn.Click

    Select Case m_iPage
        Case PAGE_KITE_CHOICE ' Contains Choices
            ' Each reason sets the title and the KiteCal_ option and stores its radio button in
            ' m_rbChoiceMade; later pages route by comparing against that reference.
            If (m_rbInitial.Checked) Then
                m_rbChoiceMade = m_rbInitial
                m_iPage = PAGE_INITIAL_SETUP
                Me.Text = "Kite Calibration [Initial]"
                KiteCal_SetOption(KITECAL_OPTION_INITIAL)

            ElseIf (m_rbCalibratePositions.Checked) Then
                m_rbChoiceMade = m_rbCalibratePositions
                m_iPage = PAGE_INITIAL_SETUP
                Me.Text = "Kite Calibration [Add Points]"
                KiteCal_SetOption(KITECAL_OPTION_ADDITIONAL_ENTRY)


            ElseIf (m_rbMovedOnCamera.Checked) Then
                m_rbChoiceMade = m_rbMovedOnCamera
                m_iPage = PAGE_INITIAL_SETUP
                Me.Text = "Kite Calibration [Kite Moved]"
                KiteCal_SetOption(KITECAL_OPTION_KITE_OFFSET)

            ElseIf (m_rbUpdateStudioOffset.Checked) Then
                m_rbChoiceMade = m_rbUpdateStudioOffset
                m_iPage = PAGE_INITIAL_SETUP
                Me.Text = "Kite Calibration [Remeasure Studio]"
                KiteCal_SetOption(KITECAL_OPTION_STUDIO_OFFSET)

            ElseIf (m_rbResSlipped.Checked) Then
                ' The slipped route leaves the wizard. Close only hides it (see FormClosing),
                ' m_iPage becomes -1 so no page panel shows, and the work passes to
                ' KiteRefinement.
                m_rbChoiceMade = m_rbResSlipped
                Me.Close()
                m_iPage = -1

                KiteRefinement.LoadOrPop(m_Diagnostic, m_KiteCamera, KiteRefinement.KiteRefinerAction.KITE_REFINER_KITE_LENS)

            ElseIf (m_rbAdjustOffsetsManually.Checked) Then
                ' Manual adjustment jumps straight to the offsets page, where Next stays disabled
                ' and Cancel reads Finish.
                m_rbChoiceMade = m_rbAdjustOffsetsManually
                m_iPage = PAGE_SETUP_OFFSETS
                Me.Text = "Kite Calibration [Adjust Offsets]"

                Me.Cancel_Btn.Text = "Finish"
                Me.Next_Btn.Visible = False
                Me.Prev_Btn.Visible = True

            End If

        Case PAGE_INITIAL_SETUP ' Initialize

            ' Index 0 of the encoder list counts as no encoder, both here and where the port is
            ' read below.
            If m_rbChoiceMade Is m_rbCalibratePositions Then
                If ComboBoxEncoder.SelectedIndex <= 0 Then
                    MsgBox("Calibrating additional positions requires a lens encoder")
                    Exit Select
                End If
            End If
            m_iPage = PAGE_SETUP_TFRAME

            ' Both values are cleared and read again from the combo boxes, replacing what
            ' Initialize found. A Nothing port later means the focus/zoom page is skipped.
            m_StudioCameraToUse = Nothing
            m_EncoderToUsePort = Nothing
            If ComboBoxStudioCamera.SelectedIndex >= 0 Then
                m_StudioCameraToUse = ComboBoxStudioCamera.SelectedItem.ToString()
            End If

            If ComboBoxEncoder.SelectedIndex > 0 Then
                m_EncoderToUsePort = ComboBoxEncoder.SelectedItem.ToString()
            End If

            MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SinglePane, Nothing, 0)
            MainForm.GraphicsControl.BindPane(1, TYPE_3D_REFCAMERA, m_StudioCameraToUse, "")
            MainForm.GraphicsControl.SetSelectedPaneIndex(1)   ' change back to main pane

            MainDisplay_SetPane(MainForm.GraphicsControl.GetPaneContextByIndex(0))


            ' A non-zero return means the start failed, and the wizard goes back to initial setup.
            ' A successful start is undone by Prev on the T-frame page or by a confirmed close.
            If CamTrackCal_StartKite(m_KiteCamera, m_CeilingMS) <> 0 Then
                MsgBox("Could not start Kite calibration")
                m_iPage = PAGE_INITIAL_SETUP
            End If

        Case PAGE_SETUP_TFRAME 'SetupLFrame 
            Dim ftThresholds(5) As Single

            ' With Option Strict Off the text is converted to Single implicitly. Text that is not
            ' numeric throws here, is reported to the user, and the wizard stays on page 2.
            Try
                ftThresholds(0) = MinHue_TB.Text
                ftThresholds(1) = MaxHue_TB.Text
                ftThresholds(2) = MinSaturation_TB.Text
                ftThresholds(3) = MaxSaturation_TB.Text
                ftThresholds(4) = MinValue_TB.Text
                ftThresholds(5) = MinWhiteRGB_TB.Text
            Catch ex As InvalidCastException
                MsgBox("Thresholds must be numeric")
                Exit Select
            End Try


            ' Thresholds go in the order min/max hue, min/max saturation, min value, min white
            ' RGB.
            CamTrackCal_SetThresholds(ftThresholds, IncludeWhitePixels_CB.Checked)

            KiteCal_SetTFrameMeasurements(CalibrationTFrame.CALIBRATION_TFRAME_TYPE_LARGE, m_TFrame_Measurements_Large)
            KiteCal_SetTFrameMeasurements(CalibrationTFrame.CALIBRATION_TFRAME_TYPE_SMALL, m_TFrame_Measurements_Small)

            ' An initial calibration continues to offsets, and adding positions with an encoder
            ' goes to focus/zoom. Every other route starts collection at zoom and focus 0.
            If (m_rbChoiceMade Is m_rbInitial) Then
                m_iPage = PAGE_SETUP_OFFSETS
            ElseIf (m_rbChoiceMade Is m_rbCalibratePositions AndAlso Not m_EncoderToUsePort Is Nothing) Then
                m_iPage = PAGE_SEL_FOCUS_ZOOM
            Else


                TryStartCollection(0, 0)

            End If


        Case PAGE_SETUP_OFFSETS ' Add Marked Lens Offset

            MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SinglePane, Nothing, 0)
            MainForm.GraphicsControl.BindPane(1, TYPE_3D_REFCAMERA, m_StudioCameraToUse, "")
            MainForm.GraphicsControl.SetSelectedPaneIndex(1)
            MainDisplay_SetPane(MainForm.GraphicsControl.GetPaneContextByIndex(0))

            ' With an encoder the user picks a position first; without one, collection starts at 0
            ' / 0.
            If Not m_EncoderToUsePort Is Nothing Then
                m_iPage = PAGE_SEL_FOCUS_ZOOM
            Else
                TryStartCollection(0, 0)

            End If

        Case PAGE_SEL_FOCUS_ZOOM
            Dim bDoSmartTransitionInfo As Boolean = False

            Dim iLens As Integer = CamTrackCal_GetFocus()
            Dim iEncoder As Integer = CamTrackCal_GetZoom()

            ' Collection starts only when neither reading equals 9999999; otherwise the page stays
            ' on focus/zoom.
            If (iLens <> 9999999) AndAlso (iEncoder <> 9999999) Then

                Dim SmartTransitionText As String = ""

                If (CamTrackCal_FindTableEntry(iLens, iEncoder) <> -1) Then
                    SmartTransitionText = "A table entry with these encoder values already exists. It will be replaced."
                End If

                If bDoSmartTransitionInfo = True Then

                    ' Show here if we want to dynamically show Smart Transition Info
                    Exit Sub

                End If


                ' The zoom reading is passed first to match ZoomToUse, so the label reads zoom /
                ' focus.
                TryStartCollection(iEncoder, iLens)

            End If

        Case PAGE_COLLECT

            ' Calculate Lens Position
            CamTrackCal_CalculateTableEntry()

            Me.Cancel_Btn.Text = "Finish"

            m_iPage = PAGE_FINISH

            ' If we stop recording, then we grab the current values.
            StopAutoRecord()

        ' Commits and saves the entry, refreshes plugins and this form, then returns to focus/zoom
        ' so another position can be calibrated.
        Case PAGE_FINISH
            CamTrackCal_CommitTableEntry()

            SaveFiles()


            GlobalScope.m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
            UpdateControlsForPage()
            Me.RefreshMe()

            m_iPage = PAGE_SEL_FOCUS_ZOOM

    End Select

    UpdateControlsForPage()
    Me.RefreshMe()

End Sub

''' <summary>
''' Returns False and leaves m_iPage unchanged when CamTrackCal_BeginCollectionForTableEntry returns
''' non-zero; in quiet mode a beep is the only signal. On success the page becomes collection, the
''' label shows zoom / focus (0 / 0 without an encoder) and auto record starts.
''' </summary>
Private Function TryStartCollection(ZoomToUse As Integer, FocusToUse As Integer) As Boolean
    If CamTrackCal_BeginCollectionForTableEntry() <> 0 Then
        If Popups_GetQuietMode() <> 0 Then
            Beep()
        End If
        Return False
    Else
        m_iPage = PAGE_COLLECT

        lblCurFocusZoom.Text = ZoomToUse & " / " & FocusToUse
        StartAutoRecord(True)
    End If

    Return True
End Function

''' <summary>
''' Builds the three six-element offset arrays from the chosen source and sends only the sets whose
''' flag is True, with the kite camera selected around the setter calls.
''' </summary>
Private Sub PushOffsetsIntoDLL(PushDefaultOffset As Boolean, PushBaseOffset As Boolean, PushStudioOffset As Boolean, PushSource As eOffsetSource)
    Dim DefaultOffset() As Double = New Double(5) {}
    Dim BaseOffset() As Double = New Double(5) {}
    Dim StudioOffset() As Double = New Double(5) {}

    Select Case PushSource
        ' With Option Strict Off, each box's text is converted to Double implicitly, and text that
        ' cannot be read as a number throws before anything is pushed.
        Case eOffsetSource.UI_VALUES
            DefaultOffset(0) = DefaultOffset_X.Text
            DefaultOffset(1) = DefaultOffset_Y.Text
            DefaultOffset(2) = DefaultOffset_Z.Text
            DefaultOffset(3) = DefaultOffset_RX.Text
            DefaultOffset(4) = DefaultOffset_RY.Text
            DefaultOffset(5) = DefaultOffset_RZ.Text

            BaseOffset(0) = BaseOffset_X.Text
            BaseOffset(1) = BaseOffset_Y.Text
            BaseOffset(2) = BaseOffset_Z.Text
            BaseOffset(3) = BaseOffset_RX.Text
            BaseOffset(4) = BaseOffset_RY.Text
            BaseOffset(5) = BaseOffset_RZ.Text

            StudioOffset(0) = StudioOffset_X.Text
            StudioOffset(1) = StudioOffset_Y.Text
            StudioOffset(2) = StudioOffset_Z.Text
            StudioOffset(3) = StudioOffset_RX.Text
            StudioOffset(4) = StudioOffset_RY.Text
            StudioOffset(5) = StudioOffset_RZ.Text

        Case eOffsetSource.CACHED_VALUES
            ' Arrays are reference types, so these lines hand the setters the cached arrays
            ' themselves rather than copies.
            DefaultOffset = m_CachedDefaultOffset
            BaseOffset = m_CachedBaseOffset
            StudioOffset = m_CachedStudioOffset

        ' Fixed values for every element of the three sets, independent of both the UI and the
        ' cache.
        Case eOffsetSource.DEFAULT_VALUES
            DefaultOffset(0) = 0
            DefaultOffset(1) = 0
            DefaultOffset(2) = 0
            DefaultOffset(3) = -90
            DefaultOffset(4) = 0
            DefaultOffset(5) = 0

            BaseOffset(0) = 0
            BaseOffset(1) = 0
            BaseOffset(2) = 0
            BaseOffset(3) = 0
            BaseOffset(4) = 0
            BaseOffset(5) = 10

            StudioOffset(0) = 0
            StudioOffset(1) = 0
            StudioOffset(2) = -3000
            StudioOffset(3) = 0
            StudioOffset(4) = 0
            StudioOffset(5) = 0

    End Select

    Kite_SetCurrentKiteCameraCal(m_KiteCamera)

    If (PushDefaultOffset) Then
        KiteCal_SetDefaultOffset(DefaultOffset)
    End If

    If (PushBaseOffset) Then
        KiteCal_SetBaseOffset(BaseOffset)
    End If

    If (PushStudioOffset) Then
        KiteCal_SetStudioOffset(StudioOffset)
    End If

    Kite_SetCurrentKiteCameraCal(-1)

    ' RefreshMe runs after every push, including the cancel path in FormClosing.
    RefreshMe()
End Sub

''' <summary>
''' Steps back one page and undoes the forward step's work where there is any. Leaving collection
''' asks for confirmation and cancels the table entry, and leaving the T-frame page cancels the
''' calibration that initial setup started.
''' </summary>
Private Sub Prev_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prev_Btn.Click
    Select Case m_iPage
        ' Going back from Finish resumes collection; StartAutoRecord gets False here, while
        ' TryStartCollection passes True.
        Case PAGE_FINISH
            m_iPage = PAGE_COLLECT
            Cancel_Btn.Text = "Cancel"
            StartAutoRecord(False)
        Case PAGE_COLLECT ' data collection
            If (Me.ShowCancelMessage() <> MsgBoxResult.Yes) Then Exit Sub

            StopAutoRecord()

            CamTrackCal_CancelTableEntry()

            ' Returns to the page that led into collection: focus/zoom when an encoder is in use;
            ' otherwise offsets for an initial calibration, or the T-frame page for the other
            ' routes.
            If m_rbChoiceMade Is m_rbInitial Then
                If Not m_EncoderToUsePort Is Nothing Then
                    m_iPage = PAGE_SEL_FOCUS_ZOOM
                Else
                    m_iPage = PAGE_SETUP_OFFSETS
                End If
            ElseIf m_rbChoiceMade Is m_rbCalibratePositions Then
                If Not m_EncoderToUsePort Is Nothing Then
                    m_iPage = PAGE_SEL_FOCUS_ZOOM
                Else
                    m_iPage = PAGE_SETUP_TFRAME
                End If
            Else

                m_iPage = PAGE_SETUP_TFRAME
            End If

        Case PAGE_SEL_FOCUS_ZOOM ' choose lens and encoder value
            If m_rbChoiceMade Is m_rbInitial Then
                m_iPage = PAGE_SETUP_OFFSETS
            Else
                m_iPage = PAGE_SETUP_TFRAME
            End If

        ' Manual adjustment reached offsets directly from the reason choice, so it goes back
        ' there.
        Case PAGE_SETUP_OFFSETS
            If m_rbChoiceMade Is m_rbAdjustOffsetsManually Then
                m_iPage = PAGE_KITE_CHOICE
            Else
                m_iPage = PAGE_SETUP_TFRAME
            End If

        Case PAGE_SETUP_TFRAME
            CamTrackCal_Cancel()

            m_iPage = PAGE_INITIAL_SETUP

        Case PAGE_INITIAL_SETUP
            m_iPage = PAGE_KITE_CHOICE
    End Select

    UpdateControlsForPage()
    Me.RefreshMe()

End Sub


''' <summary>
''' Sets the title, buttons and options for m_iPage, then makes at most one page panel visible. For
''' a page not listed, such as -1, every panel is hidden.
''' </summary>
Private Sub UpdateControlsForPage()

    Dim pvisible As Control

    pvisible = Nothing
    Select Case m_iPage
        Case PAGE_KITE_CHOICE ' Contains Choices
            Me.Text = "Select the Reason for Calibration"
            Me.Cancel_Btn.Text = "Cancel"
            Cancel_Btn.Visible = True
            Cancel_Btn.Enabled = True
            Me.Prev_Btn.Visible = True
            Me.Prev_Btn.Enabled = False
            Me.Next_Btn.Visible = True
            Me.Next_Btn.Enabled = True
            pnlOptions.Visible = False

            pvisible = ChoicesPanel

        Case PAGE_INITIAL_SETUP ' Initialize
            ' Prev is enabled only when a diagnostic exists, because otherwise the reason choice
            ' page is never shown.
            Prev_Btn.Enabled = (Not m_Diagnostic Is Nothing)
            Me.Next_Btn.Enabled = True
            pnlOptions.Visible = False
            ' pnlOptions is hidden while the studio camera and encoder lists update, then shown
            ' again.
            UpdateStudioCameraAndEncoderSelections()
            pnlOptions.Visible = True

            pvisible = InitialSetup

        Case PAGE_SETUP_TFRAME 'SetupLFrame
            Prev_Btn.Enabled = True
            Me.Next_Btn.Enabled = True
            pnlOptions.Visible = False

            pvisible = SetupLFrame

        Case PAGE_SETUP_OFFSETS ' Add Marked Lens Offset
            Prev_Btn.Enabled = True
            If (m_rbChoiceMade Is m_rbAdjustOffsetsManually) Then
                Me.Next_Btn.Enabled = False
            Else
                Me.Next_Btn.Enabled = True
            End If
            pnlOptions.Visible = False
            pvisible = SetupOffsets

        Case PAGE_SEL_FOCUS_ZOOM
            Prev_Btn.Enabled = True
            Me.Next_Btn.Enabled = True
            pnlOptions.Visible = True

            pvisible = SelectFocusZoom
            Me.CalGrid.RefreshMe()

        Case PAGE_COLLECT
            Prev_Btn.Enabled = True
            Me.Next_Btn.Enabled = False
            pnlOptions.Visible = True

            pvisible = CollectData
            ' The focus/zoom labels appear only when an encoder port was chosen.
            lblCurFocus2ID.Visible = (Not m_EncoderToUsePort Is Nothing)
            lblCurFocusZoom.Visible = (Not m_EncoderToUsePort Is Nothing)

            ' If we show the "fly" view, we don't want to show distorted graphics"
            rbDistortGraphics.Checked = False
            MainDisplay_SetDistortionOption(0)

            ' if we don't show the pov, we want to show other views.
            CamTrakPOV_CheckBox.Checked = False
            CamTrackCal_SetShowCameraView(0)


            ' Update #s in Table
            RefreshCalNumbers()
        Case PAGE_FINISH
            Prev_Btn.Enabled = True
            ' On Finish, Next is enabled only for initial or added-position calibrations with an
            ' encoder, the routes whose Next loops back to focus/zoom for another entry.
            Me.Next_Btn.Enabled = (m_rbChoiceMade Is m_rbInitial OrElse m_rbChoiceMade Is m_rbCalibratePositions) AndAlso (Not m_EncoderToUsePort Is Nothing)
            pvisible = Finish

            ' Show distorted graphics
            rbDistortGraphics.Checked = True
            MainDisplay_SetDistortionOption(1)

            ' If we show the pov, we don't want to show other views.
            CamTrakPOV_CheckBox.Checked = True
            CamTrackCal_SetShowCameraView(1)

    End Select


    For Each ctlStart As Control In New Control() {ChoicesPanel, InitialSetup, SetupLFrame, SetupOffsets, SelectFocusZoom, CollectData, Finish, RedoBase}
        ctlStart.Visible = ctlStart Is pvisible
    Next


    ' Auto record is offered only in live mode with the cameras as the source.
    cbAutoRecord.Visible = ((g_ProgramMode = LIVEMODE) AndAlso (g_iCollectionSource = SOURCE_E1))

    ' Default offsets show only for an initial calibration, and base offsets show in every other
    ' case.
    m_gbDefaultOffset.Visible = (m_rbChoiceMade Is m_rbInitial)
    m_gbBaseOffset.Visible = Not m_gbDefaultOffset.Visible

    MainForm.ctlCameraTrackerPanel.RefreshMe()
    Show3DSettings.RefreshMe()


End Sub
End Class
