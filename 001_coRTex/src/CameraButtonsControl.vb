' Shows one toggle button per camera, keeps each button in step with the camera selection and
' status held outside this control, and turns clicks and context-menu picks into changes to that
' state. Initialize builds every button once, and it must run before any layout, because
' LayoutButtons reads CameraButton(0). RefreshMe then pulls the selection, the tracking flag and a
' status colour for each camera. Clicks write the selection back through Camera_SetSelected and
' raise SelectedCamerasChanged. This control subscribes to that event, so a click ends with
' RefreshMe running again. m_iMasterCamera is shared state: the refresh methods cache it and the
' Paint handler reads it.
Option Compare Text
Option Explicit On

Imports coRTex.GlobalScope
Imports coRTex.evartwrap_module
Imports coRTex.EVaRT_dll_Declarations
Imports CortexTypes

Friend Class CameraButtonsControl
    Inherits coRTex.MyUserControl

	''' <summary>
	''' Buttons are indexed by camera: button i has Text i+1 and Tag i, and the mouse handlers turn
	''' the Text back into the index.
	''' </summary>
	Public CameraButton As List(Of CheckBox) = New List(Of CheckBox)
	''' <summary>
	''' Set once in Initialize and never changed, so it always equals the number of buttons created.
	''' </summary>
	Private nCamerasMax As Integer
	''' <summary>
	''' Makes Initialize run only once, and keeps Resize from laying out buttons that do not exist
	''' yet.
	''' </summary>
	Private m_bInitialized As Boolean = False
    ''' <summary>
    ''' Stays -1 until the first refresh, and no button Tag is negative, so no master marks are
    ''' drawn before then.
    ''' </summary>
    Private m_iMasterCamera As Integer = -1

    ''' <summary>
    ''' Limits for the width LayoutButtons works out; below the minimum, the buttons wrap onto more
    ''' rows instead of shrinking.
    ''' </summary>
    Private Const MIN_BUTTON_WIDTH As Integer = 36
    Private Const MAX_BUTTON_WIDTH As Integer = 108

    'Colors for Cameras system, were taken from ctlCameraButton3 from eVaRT 3.5.3 and older
    Private Const COLOR_DISABLED As Integer = &HA0A0A0
    Private Const COLOR_BAD As Integer = &HFF&
    Private Const COLOR_FARBEHIND As Integer = &H80C0FF
    Private Const COLOR_NEW As Integer = &HFFFFFF
    Private Const COLOR_SEEDED As Integer = &H99FFFF
    Private Const COLOR_DEGRADED As Integer = &H80C0FF
    Private Const COLOR_WANDED As Integer = &H99CC99
    Private Const DISABLED_BIT As Integer = 1
    Private Const OVERFLOW_BIT As Integer = 2
    Private Const FARBEHIND_BIT As Integer = 4
    Private Const INVALIDDATA_BIT As Integer = 8

    ''' <summary>
    ''' Each state has a single shared Font instance, so RefreshMe can compare by reference with
    ''' IsNot and reassign only on change.
    ''' </summary>
    Private m_FontNormal As Font = New Font("MicroSoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point)
    Private m_FontDisabledForTracking As Font = New Font("MicroSoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)

    Public Sub New()
        InitializeComponent()

        ' SelectedCamerasChanged is raised by this control's own click handlers too, so their
        ' changes come back here through RefreshMe.
        coRTex.Events.CollectionSourceChangedSubscribe(AddressOf CollectionSourceChanged_Handler)
        coRTex.Events.SelectedCamerasChangedSubscribe(AddressOf RefreshMe)

    End Sub

    ''' <summary>
    ''' The button caption depends on the source, and the repaint matters because Button_Indent
    ''' draws master-camera marks only for SOURCE_E1.
    ''' </summary>
    Private Sub CollectionSourceChanged_Handler(iSource As Integer)
        If iSource = SOURCE_E1 Then
            Button_Settings.Text = My.Resources.strCameraSettings
            RefreshButtons()
        Else
            Button_Settings.Text = My.Resources.strPlaybackSetting
            RefreshButtons()
        End If

    End Sub

    ''' <summary>
    ''' Shared, so it can be called without a reference to the control. It takes the first open
    ''' MainForm, or the default instance if none is open. From a non-UI thread it queues RefreshMe
    ''' with BeginInvoke, which returns at once; on the UI thread it runs RefreshMe directly.
    ''' </summary>
    Public Shared Sub ThreadSafeRefreshMe()

        Dim frmMain As MainForm = Nothing
        For Each frm As Form In System.Windows.Forms.Application.OpenForms
            If TypeOf frm Is MainForm Then
                frmMain = DirectCast(frm, MainForm)
                Exit For
            End If
        Next
        If frmMain Is Nothing Then
            frmMain = My.Forms.MainForm
        End If

        If frmMain.InvokeRequired Then
            frmMain.BeginInvoke(New MethodInvoker(AddressOf frmMain.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe))
        Else
            frmMain.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        End If
    End Sub

    ''' <summary>
    ''' Only re-reads the master index and repaints every button so Button_Indent draws with the new
    ''' value; check states, fonts and colours are left as they are.
    ''' </summary>
    Public Sub RefreshButtons()

        Dim i As Integer

        m_iMasterCamera = Eagle_GetMasterCameraIndex()

        For i = 0 To CameraButton.Count - 1
            CameraButton.Item(i).Refresh()

            If ColorsAdjusted Then

                If DarkModeEnabled Then
                    CameraButton.Item(i).ForeColor = ColorModule.LightModeForeground
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Paint handler, drawing over each button's normal rendering. A checked button gets a sunken
    ''' bevel: dark lines along the top and left, white and light-gray lines along the bottom and
    ''' right. The master camera in the SOURCE_E1 source also gets four small dots inset at its
    ''' corners.
    ''' </summary>
    Private Sub Button_Indent(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        Dim CheckBox As CheckBox
        CheckBox = DirectCast(sender, CheckBox)

        If CheckBox.Checked Then
            e.Graphics.DrawLine(Pens.DarkSlateGray, 1, 1, CheckBox.Width - 2, 1)
            e.Graphics.DrawLine(Pens.DarkSlateGray, 1, 2, CheckBox.Width - 2, 2)
            e.Graphics.DrawLine(Pens.DarkSlateGray, 1, 2, 1, CheckBox.Height - 2)
            e.Graphics.DrawLine(Pens.DarkSlateGray, 2, 2, 2, CheckBox.Height - 2)
            e.Graphics.DrawLine(Pens.White, 2, CheckBox.Height - 2, CheckBox.Width - 2, CheckBox.Height - 2)
            e.Graphics.DrawLine(Pens.LightGray, 3, CheckBox.Height - 3, CheckBox.Width - 3, CheckBox.Height - 3)
            e.Graphics.DrawLine(Pens.White, CheckBox.Width - 2, 1, CheckBox.Width - 2, CheckBox.Height - 2)
            e.Graphics.DrawLine(Pens.LightGray, CheckBox.Width - 3, 2, CheckBox.Width - 3, CheckBox.Height - 3)
        End If

        ' Tag is an Object holding the index set in Initialize, so this compares that index with
        ' the cached master index.
        If CheckBox.Tag = m_iMasterCamera And g_iCollectionSource = SOURCE_E1 Then
            e.Graphics.DrawRectangle(Pens.Black, 5, 5, 1, 1)
            e.Graphics.DrawRectangle(Pens.Black, CheckBox.Width - 7, 5, 1, 1)
            e.Graphics.DrawRectangle(Pens.Black, 5, CheckBox.Height - 7, 1, 1)
            e.Graphics.DrawRectangle(Pens.Black, CheckBox.Width - 7, CheckBox.Height - 7, 1, 1)
        End If

    End Sub

    ''' <summary>
    ''' Clamps the project's count to between 1 and the number of buttons. A count of 0 gives 1, so
    ''' LayoutButtons never divides by zero; a count above the button count is capped, so indexing
    ''' CameraButton stays in range.
    ''' </summary>
    Private Function GetNumberOfCameras() As Integer
        GetNumberOfCameras = Project_GetNumberOfCameras()
        If GetNumberOfCameras = 0 Then
            GetNumberOfCameras = 1
        ElseIf GetNumberOfCameras > CameraButton.Count Then
            GetNumberOfCameras = CameraButton.Count
        End If
    End Function

	''' <summary>
	''' Initialize does nothing after its first run; on that first run it builds the buttons and
	''' calls back into RefreshMe. After layout, each visible camera's check state, font and back
	''' colour are read from the camera state and written only when they differ from the button's
	''' current value.
	''' </summary>
	Public Sub RefreshMe()

		' This will refresh the camera status light visuals and selection status.
        ' This runs against settings in datamodel.c
        Dim nCameras As Integer
        Dim i As Integer
		Dim bIsEnabled As Boolean
		Dim bDisabledForTracking As Boolean
		Dim cameraColor As Color

        Try
            ' On the first call, Initialize sets m_bInitialized before calling RefreshMe again, so
            ' the nested call goes straight past this line and the recursion ends.
            Initialize()
            nCameras = GetNumberOfCameras()

            m_iMasterCamera = Eagle_GetMasterCameraIndex()
            LayoutButtons()

            For i = 0 To nCameras - 1

                ' Set the enabled status and selection status of this camera
                bIsEnabled = Camera_IsSelected(i) <> 0

                If CameraButton(i).Checked <> bIsEnabled Then
                    If bIsEnabled Then
                        CameraButton(i).CheckState = CheckState.Checked
                    Else
                        CameraButton(i).CheckState = CheckState.Unchecked

                    End If
                End If

                ' Set the Visibility status
                bDisabledForTracking = Camera_GetDisabledForTrackingFlag(i) <> 0
                ' A camera disabled for tracking shows regular-weight text; all others show bold.
                If bDisabledForTracking Then
                    If CameraButton(i).Font IsNot m_FontDisabledForTracking Then
                        CameraButton(i).Font = m_FontDisabledForTracking
                    End If
                Else
                    If CameraButton(i).Font IsNot m_FontNormal Then
                        CameraButton(i).Font = m_FontNormal
                    End If
                End If

                ' Set the color of this camera
                cameraColor = GetCameraColor(i)
                If CameraButton(i).BackColor <> cameraColor Then
                    CameraButton(i).BackColor = cameraColor
                End If

                If ColorsAdjusted Then

                    If DarkModeEnabled Then
                        CameraButton(i).ForeColor = ColorModule.LightModeForeground
                    End If
                End If
            Next i

        Catch ex As Exception
            ' Any failure during the refresh is shown in a message box and not passed to the
            ' caller.
            MessageBox.Show("Error in CameraButtons.RefreshMe = " & ex.ToString)
        End Try

    End Sub

	''' <summary>
	''' Cameras not enabled in the project are always grey-coded. Otherwise hardware status 0 or 1
	''' picks a colour by calibration status, status 4 gives the far-behind colour, and any other
	''' status gives the bad colour. Example: enabled, hardware 1, calibration 2 gives COLOR_SEEDED.
	''' A calibration status outside 0 to 4 assigns nothing, so the function returns the default,
	''' empty Color.
	''' </summary>
	Private Function GetCameraColor(iCamera As Integer) As Color

        'Get 3D camera color based on cameras attributes and technical state
        If Project_GetCameraEnabledFlag(iCamera) <> 0 Then
            Select Case Camera_GetHardwareStatus(iCamera)
                Case 0, 1  'Reset, Initializing
                    Select Case Camera_GetCalibrationStatus(iCamera)
                        Case 0  'Uncalibrated
                            ' ColorTranslator.FromOle reads each constant as an OLE colour, with
                            ' red in the low byte.
                            GetCameraColor = ColorTranslator.FromOle(COLOR_NEW)
                        Case 1  'Internal
                            GetCameraColor = ColorTranslator.FromOle(COLOR_SEEDED)
                        Case 2  'Internal next to External
                            GetCameraColor = ColorTranslator.FromOle(COLOR_SEEDED)
                        Case 3  'External
                            GetCameraColor = ColorTranslator.FromOle(COLOR_FARBEHIND)
                        Case 4
                            GetCameraColor = ColorTranslator.FromOle(COLOR_WANDED)
                    End Select
                Case 4
                    GetCameraColor = ColorTranslator.FromOle(COLOR_FARBEHIND)
                Case Else
                    GetCameraColor = ColorTranslator.FromOle(COLOR_BAD)
            End Select
        Else
            GetCameraColor = ColorTranslator.FromOle(COLOR_DISABLED)
        End If

    End Function

    ''' <summary>
    ''' Acts only on the right button. The index comes from the button's numeric Text minus one, so
    ''' "3" gives 2. An unselected camera is first checked and passed through CameraButton_MouseUp
    ''' as a left click, so the menu then acts on a selection that includes it.
    ''' </summary>
    Public Sub CameraButton_MouseDown(ByVal sender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        Dim CheckBox As CheckBox = DirectCast(sender, CheckBox)
        Dim nIndex As Short = CShort(CheckBox.Text - 1)

        Try
            If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
                If Camera_IsSelected(nIndex) = 0 Then
                    CameraButton.Item(nIndex).CheckState = CheckState.Checked
                    ' The simulated click reads the real Control.ModifierKeys, so holding Ctrl or
                    ' Shift while right-clicking sends it through those branches in
                    ' CameraButton_MouseUp.
                    CameraButton_MouseUp(CameraButton.Item(nIndex), New System.Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 0, 0, 0, 0))
                End If
                ' In real time, the enable and disable items are greyed out; the other menu items
                ' stay available.
                If IsRealTime() Then
                    Me.ToolStripMenuItem_Enable.Enabled = False
                    Me.ToolStripMenuItem_Disable.Enabled = False
                Else
                    Me.ToolStripMenuItem_Enable.Enabled = True
                    Me.ToolStripMenuItem_Disable.Enabled = True
                End If
                Me.ContextMenuStrip_CameraButtons.Show(DirectCast(sender, Control), eventArgs.X, eventArgs.Y)
            End If

        Catch ex As Exception
            MessageBox.Show("Error in CameraButton_MouseDown = " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Sizes every visible button to the same width and places them left to right after
    ''' Button_All_On, wrapping onto new rows. It then sets the control's height to fit. Static
    ''' locals in an instance method belong to each instance, so the cache holds per control.
    ''' </summary>
    Private Sub LayoutButtons()
        If Me.Width = 0 Then
            Exit Sub
        End If

        Static nLastNumCams As Integer = -1
        Static nLastWidth As Integer = -1
        Dim nCams As Integer
        Dim nCurrentWidth As Integer
        Dim nButtonWidth As Integer
        Dim nButtonWidthPlus2 As Integer
        Dim nLeft As Integer
        Dim nTop As Integer
        Dim nRowHeightPlus2 As Integer
        Dim i As Integer
        Dim nRows As Integer

        nCams = GetNumberOfCameras()

        nCurrentWidth = CameraButton.Item(0).Width
        ' Takes the space to the right of Button_All_On, less 2-pixel margins on each side and 1
        ' pixel per button, and splits it evenly. Example: a width of 600, Right of 98 and 8
        ' cameras gives (600-2-98-2-8)\8 = 61. With 30 cameras the result is 15, which is raised
        ' to 36.
        nButtonWidth = (Me.Width - 2 - Me.Button_All_On.Right - 2 - nCams) \ nCams
        nButtonWidth = Math.Max(nButtonWidth, MIN_BUTTON_WIDTH)
        nButtonWidth = Math.Min(nButtonWidth, MAX_BUTTON_WIDTH)
        ' Skips the work when the width, the camera count and the control width all match the last
        ' layout.
        If nCurrentWidth = nButtonWidth AndAlso nCams = nLastNumCams AndAlso Me.Width = nLastWidth Then
            Exit Sub
        End If

        nLastNumCams = nCams
        nLastWidth = Me.Width
        ' Setting Me.Height below raises Resize, so the handler is detached to keep LayoutButtons
        ' from running again inside itself.
        RemoveHandler Resize, AddressOf CameraButtonsControl_Resize
        SuspendLayout()

        ' All buttons are hidden first, so buttons beyond the current camera count stay hidden.
        For i = 0 To nCamerasMax - 1
            CameraButton.Item(i).Visible = False
        Next i

        nLeft = Me.Button_All_On.Right + 2
        nTop = 0
        nButtonWidthPlus2 = nButtonWidth + 1
        nRowHeightPlus2 = CameraButton.Item(0).Height + 1
        nRows = 0

        For i = 0 To nCams - 1
            CameraButton.Item(i).Width = nButtonWidth
            CameraButton.Item(i).Top = nTop
            CameraButton.Item(i).Left = nLeft

            ' A button that would pass the right margin moves to a new row starting at x = 0, not
            ' after Button_All_On. Only the first row is offset.
            If CameraButton.Item(i).Right > Me.Width - 2 Then
                nLeft = 0
                nTop = nTop + nRowHeightPlus2
                nRows = nRows + 1
                CameraButton.Item(i).Top = nTop
                CameraButton.Item(i).Left = nLeft
            End If

            CameraButton.Item(i).Visible = True
            nLeft = nLeft + nButtonWidthPlus2
        Next i

        ' The control grows or shrinks to exactly the number of rows used.
        Me.Height = nTop + nRowHeightPlus2
        ResumeLayout()

        AddHandler Resize, AddressOf CameraButtonsControl_Resize

    End Sub

    ''' <summary>
    ''' Reads the clicked button's CheckState as the state after this click has toggled it.
    ''' nCurrentSelection is the anchor captured before any change. Ctrl toggles one camera, Shift
    ''' adds a range, and a plain click makes the clicked camera the only selection. The method then
    ''' fixes up the current camera and raises SelectedCamerasChanged.
    ''' </summary>
    Private Sub CameraButton_MouseUp(ByVal sender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim nButton As Short = CShort(eventArgs.Button \ &H100000)
        Dim nShift As Short = CShort(Control.ModifierKeys \ &H10000)
        Dim CheckBox As CheckBox = DirectCast(sender, CheckBox)
        Dim nIndex As Short = CShort(CheckBox.Text - 1)
        Dim i As Integer
        Dim nCurrentSelection As Integer = GetSelectedCamera()

        Try
            If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
                ' Handle simple left clicks

                If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                    ' The CheckState value is passed as the selection flag: Unchecked is 0 and
                    ' Checked is 1.
                    Camera_SetSelected(nIndex, CameraButton.Item(nIndex).CheckState)
                ElseIf nCurrentSelection <> -1 And (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                    '40578 - Ctrl-Left Mouse Button - begining in Datastudio 5.2
                    'the shift key now selects the extents the same as in viewer 3 and eVaRT1
                    'rather than selecting the extents and also those between the max and min.
                    'the max and min values are no longer needed to be selected with the
                    'current implimentation.
                    'this change locks the primary determination or "anchor" camera at the
                    'front or in the 1st position. the extent selected will be between this
                    'camera and the one with the control key selected.

                    If nCurrentSelection <= nIndex Then
                        ' Checks every enabled button from the anchor to the clicked one,
                        ' inclusive, and leaves other selections alone. Example: anchor 2, click 5
                        ' selects 2, 3, 4 and 5.
                        For i = nCurrentSelection To nIndex
                            If CameraButton.Item(i).Enabled Then
                                CameraButton.Item(i).CheckState = CheckState.Checked
                                Camera_SetSelected(i, 1)
                            End If
                        Next i
                    Else
                        If nCurrentSelection > nIndex Then
                            For i = nIndex To nCurrentSelection
                                If CameraButton.Item(i).Enabled Then
                                    CameraButton.Item(i).CheckState = CheckState.Checked
                                    Camera_SetSelected(i, 1)
                                End If
                            Next i
                        End If
                    End If
                Else
                    ' Every other button is cleared, including hidden ones up to nCamerasMax.
                    If CameraButton.Item(nIndex).CheckState = CheckState.Checked Then
                        For i = 0 To nCamerasMax - 1
                            If i <> nIndex Then
                                CameraButton(i).CheckState = CheckState.Unchecked
                                Camera_SetSelected(i, 0)
                            End If
                        Next i

                        Camera_SetSelected(nIndex, 1)

                    Else
                        ' The click turned this button off. If any other button was on, this one
                        ' is checked again and the others cleared, so it becomes the only
                        ' selection. Example: with 1 and 3 selected, clicking 3 leaves only 3
                        ' selected. It ends up deselected only if it was the sole selection.
                        For i = 0 To nCamerasMax - 1
                            If i <> nIndex Then
                                If CameraButton.Item(i).CheckState = CheckState.Checked Then
                                    CameraButton.Item(nIndex).CheckState = CheckState.Checked
                                    CameraButton.Item(i).CheckState = CheckState.Unchecked
                                    Camera_SetSelected(i, 0)
                                End If
                            End If
                        Next i

                        Camera_SetSelected(nIndex, CameraButton.Item(nIndex).CheckState)

                    End If
                End If

                ' Set the current camera and selection state to what we've just decided on.
                If CameraButton.Item(nIndex).Checked Then
                    SetSelectedCamera(nIndex)
                ElseIf nCurrentSelection = nIndex Then

                    ' The current camera was just deselected, so the first still-selected camera
                    ' takes over, or -1 if none is left.
                    Dim numCams As Integer = Project_GetNumberOfCameras()
                    Dim bSetNewSelection = False

                    For i = 0 To numCams - 1
                        If Camera_IsSelected(i) <> 0 Then
                            SetSelectedCamera(i)
                            bSetNewSelection = True
                            Exit For
                        End If
                    Next i
                    If bSetNewSelection = False Then
                        SetSelectedCamera(-1)
                    End If

                End If
                coRTex.Events.RaiseOnSelectedCamerasChanged()
            End If

        Catch ex As Exception
            MessageBox.Show("Error in CameraButton_MouseUp = " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Selects every unselected camera. If none were unselected, it clears them all instead, so a
    ''' second press toggles everything off.
    ''' </summary>
    Private Sub AllOnButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_All_On.Click
        Dim i As Integer
        Dim nCameras As Integer
        Dim nCamerasOn As Integer

        nCameras = Project_GetNumberOfCameras()
        nCamerasOn = 0

        For i = 0 To nCameras - 1
            If Camera_IsSelected(i) = 0 Then
                CameraButton(i).CheckState = CheckState.Checked
                Camera_SetSelected(i, 1)
                nCamerasOn = nCamerasOn + 1
            End If
        Next i

        If nCamerasOn = 0 Then
            For i = 0 To nCameras - 1
                CameraButton(i).CheckState = CheckState.Unchecked
                Camera_SetSelected(i, 0)
            Next i
        End If

        coRTex.Events.RaiseOnSelectedCamerasChanged()

    End Sub

	Private Sub CameraButtonsControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		' Layout would read CameraButton(0), which does not exist until Initialize has run.
		If Not m_bInitialized Then Exit Sub

		LayoutButtons()

	End Sub

	''' <summary>
	''' Applies to every selected camera, not just the one right-clicked. The cameras panel and
	''' these buttons are then refreshed so the grey disabled colour shows.
	''' </summary>
	Private Sub ToolStripMenuItem_Enable_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Enable.Click

        ' Enable camera in context menu clicked
        Dim i As Integer
        Dim nCameras As Integer

        ' Set the selected cameras to enabled
        nCameras = Project_GetNumberOfCameras()
        For i = 0 To nCameras - 1
            If Camera_IsSelected(i) <> 0 Then
                Midas_SetCameraEnabledState(i, 1)
            End If
        Next i

        ' Refresh the camera buttons.
        MainForm.ctlCamerasPanel.RefreshMe()
		RefreshMe()

		' Ask evartwrap to redraw all the views
		MainDisplay_RequestRedraw(-1)
	End Sub

	Private Sub ToolStripMenuItem_Disable_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Disable.Click

		' Disable camera in context menu clicked
		Dim i As Integer
		Dim nCameras As Integer

		' Set the camera clicked on to disabled
		nCameras = Project_GetNumberOfCameras()
		For i = 0 To nCameras - 1
			If Camera_IsSelected(i) <> 0 Then
				Midas_SetCameraEnabledState(i, 0)
			End If
		Next i

		' Refresh the camera buttons.
		MainForm.ctlCamerasPanel.RefreshMe()
		RefreshMe()

		' Ask evartwrap to redraw all the views
		MainDisplay_RequestRedraw(-1)

	End Sub

	''' <summary>
	''' Clears the tracking-disabled flag on all selected cameras; RefreshMe then shows their text
	''' in bold again.
	''' </summary>
	Private Sub ToolStripMenuItem_EnableForLiveTracking_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_EnableForLiveTracking.Click

		' Enable for live tracking clicked.
		Dim i As Integer
		Dim nCameras As Integer

		' Set the camera clicked on to  Enabled, for live tracking
		nCameras = Project_GetNumberOfCameras()
		For i = 0 To nCameras - 1
			If Camera_IsSelected(i) <> 0 Then
				Camera_SetDisabledForTrackingFlag(i, 0)
			End If
		Next i

		' Refresh the camera buttons.
		RefreshMe()

	End Sub

	''' <summary>
	''' Sets the tracking-disabled flag on all selected cameras, so RefreshMe shows their text in
	''' regular weight.
	''' </summary>
	Private Sub ToolStripMenuItem_DisableForLiveTracking_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DisableForLiveTracking.Click

		' Disable for live tracking clicked
		Dim i As Integer
		Dim nCameras As Integer

		' Disable the selected camera for live tracking
		nCameras = Project_GetNumberOfCameras()
		For i = 0 To nCameras - 1
			If Camera_IsSelected(i) <> 0 Then
				Camera_SetDisabledForTrackingFlag(i, 1)

			End If
		Next i

		' Refresh the camera buttons.
		RefreshMe()

	End Sub

	''' <summary>
	''' A nonzero result from the sort ends the handler before any refresh, redraw or save.
	''' </summary>
	Private Sub ToolStripMenuItem_SortByPosition_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_SortByPosition.Click
		' Sort cameras by position
		If Cameras_SortByAzimuth() <> 0 Then Exit Sub

		' Refresh
		MainForm.ctlCamerasPanel.RefreshMe()
		RefreshMe()

		' Ask evartwrap to redraw all the views
		MainDisplay_RequestRedraw(-1)

		PossiblySaveAsSystemCal()

	End Sub

	''' <summary>
	''' Same order as the azimuth sort: a nonzero result stops early; otherwise the panels are
	''' refreshed, views redrawn, and PossiblySaveAsSystemCal is called.
	''' </summary>
	Private Sub ToolStripMenuItem_SortByIPAddress_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_SortByIPAddress.Click
		' Sort cameras by IP address
		If Cameras_SortByIPAddress() <> 0 Then Exit Sub

		' Refresh
		MainForm.ctlCamerasPanel.RefreshMe()
		Me.RefreshMe()

		' Ask evartwrap to redraw all the views
		MainDisplay_RequestRedraw(-1)

		PossiblySaveAsSystemCal()

	End Sub

	Private Sub ToolStripMenuItem_ManuallyNumberCameras_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_SortCamerasManually.Click
		ManuallyNumberCamerasPopup.LoadOrPop(Nothing)
	End Sub

	Private Sub ToolStripMenuItem_Delete_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Delete.Click

		' Only the raw-files source asks for confirmation; anything but OK cancels the delete.
		If g_iCollectionSource = SOURCE_RAWFILES Then
			If MsgBox("Deleting cameras from an existing capture will create" & vbCr & "mis-alignment between cameras and their data.", MsgBoxStyle.OkCancel, Nothing) <> MsgBoxResult.Ok Then
				Exit Sub
			End If
		End If

		Cameras_DeleteSelected()

		' Refresh
		MainForm.ctlCamerasPanel.RefreshMe()
		Me.RefreshMe()

		' Ask evartwrap to redraw all the views
		MainDisplay_RequestRedraw(-1)

	End Sub

	''' <summary>
	''' Creates nCamerasMax hidden buttons once, with handlers attached, and adds them to the
	''' Controls collection. Their width is left for LayoutButtons, and their height matches
	''' Button_All_On, which sets the row pitch.
	''' </summary>
	Public Sub Initialize()

        Dim i As Integer
		Dim cb As CheckBox

        If m_bInitialized Then
            Exit Sub
        End If

        nCamerasMax = GetMaxNumberOfCameras()

        For i = 0 To nCamerasMax - 1
			cb = New CheckBox

			With cb
				.Font = m_FontNormal
				.Appearance = Appearance.Button
				.MinimumSize = New Size(30, 23)
				.Padding = New Padding(0)
				.Margin = New Padding(0)
				.Width = 0
				.Height = Me.Button_All_On.Height
				.TextAlign = ContentAlignment.MiddleCenter
				.Visible = False
				.Text = (i + 1).ToString
				.BackColor = Color.LightSkyBlue
				.Tag = i
			End With

			CameraButton.Add(cb)
            Me.Controls.Add(cb)
			AddHandler cb.Paint, AddressOf Button_Indent
			AddHandler cb.MouseDown, AddressOf CameraButton_MouseDown
			AddHandler cb.MouseUp, AddressOf CameraButton_MouseUp

		Next i

		' Set before RefreshMe so the nested call back into Initialize returns at once.
		m_bInitialized = True

		RefreshMe()

	End Sub

    Private Sub Button_Settings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Settings.Click

        ' The live source opens the camera settings tab; any other source opens 2D playback
        ' settings.
        If g_iCollectionSource = SOURCE_E1 Then
            SettingsPopup.LoadOrPop(SettingsPopup.TabID.CAMERAS, SettingsPopup.TabID.SYSTEM)
        Else
            SettingsPopup.LoadOrPop(SettingsPopup.TabID.TWOD_PLAYBACK, SettingsPopup.TabID.LAST_SHOWN)
        End If

    End Sub

    ''' <summary>
    ''' The master marks change only when a later refresh re-reads Eagle_GetMasterCameraIndex.
    ''' </summary>
    Private Sub mnuSetSelectedCameraAsMaster_Click(sender As Object, e As EventArgs) Handles mnuSetSelectedCameraAsMaster.Click
        Eagle_SetMasterCamera()
    End Sub

End Class
