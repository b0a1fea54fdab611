' Implements a single shared camera-settings control that shows and edits the first selected
' camera's centroid mode, greyscale visualisation, threshold sliders, shape analysis, lens state,
' studio sync options, host network address, and a property grid with placement gizmos. RefreshMe
' is the central path: it is subscribed to capture and selection-change events on its first run,
' and it pulls values from the camera layer into the controls. While it runs, m_bRefreshing stops
' the sync and sunlight-filter handlers from writing those values back. The click and slider
' handlers push changes to the cameras, passing -1 instead of a camera index. ReadValues and
' WriteValues persist the ultra-high-speed flag, and Option Compare Text makes every `=` string
' comparison here case-insensitive.
Option Compare Text

Imports System.Text
Imports coRTex.sdkDotNetCoreEx.EVaRT.Editor

Imports coRTex.sdkDotNetCoreEx
Imports Alternet.Editor
Imports System.ComponentModel

Friend Class CameraSettings
  Inherits MyUserControl

#Region "Class Constructor and Initialization Code"
  ''' <summary>
  ''' The only instance is created when the type initialises and the constructor is private, so the
  ''' shared members all work through m_Me rather than through any other instance.
  ''' </summary>
  Private Shared m_Me As CameraSettings = New CameraSettings
  Public Shared Function GetRef() As CameraSettings
    Return m_Me
  End Function
  ''' <summary>
  ''' The array is filled in the order None, Normal, Weak so that the integer from
  ''' TrackControl_GetShapeAnalysisFlag can index it directly in RefreshMe.
  ''' </summary>
  Private Sub New()
    InitializeComponent()
    ShapeAnalysisOption(0) = ShapeAnalysisOption_None
    ShapeAnalysisOption(1) = ShapeAnalysisOption_Normal
    ShapeAnalysisOption(2) = ShapeAnalysisOption_Weak
  End Sub
  ''' <summary>
  ''' Runs at the start of every RefreshMe, but m_bInitialized is set only at the end of a full
  ''' refresh, so the event subscriptions and grid setup happen once after the first refresh
  ''' completes.
  ''' </summary>
  Private Sub Initialize_CameraProperties()
    ' Sub New is too early because the LOG and GUI is invalid at that point - log is needed for exception handler to function correctly
    If m_Me.m_bInitialized Then
      Return
    End If

    ' initializeing as well in case calibration produces a camera config change
    coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
    coRTex.Events.SelectedCamerasChangedSubscribe(AddressOf RefreshMe)

    Try
      ' notice that in the case of the cameras the index indicates the position in the 
      ' shared memory area ( same as the id ) whereas with markers they are different
      ' the id is the label but the index has the position in an array.
      ' the only way one can set the id of a marker is by setting the order of the keys.
      ' See the CalibrationMode_Marker_SetKeys function in the markers section.
      ' The properties listed in m_aOrder are not displayed since their Browsable property is equals false.                                 '
      ' check table in MSDN for IDE or SDK properties order names
      m_Me.m_Camera.SetPropertyOrder(New String() {"Index", "Model", "SerialNumber", "Version", "BuildDate_SW", _
      "BuildDate_HW", "RingLightType", "IP_Address", "X", "Y", "Z", "Azimuth", "Elevation", "Roll", _
      "PrincipalPt_UV", "FocalLength", "Fov"})

      ' Zero means no gizmo is active; RefreshGizmos and HideGizmos only call
      ' GizmoManager_DisableGizmo for a non-zero index.
      m_Me.m_iTranslationGizmoIndex = 0
      m_Me.m_iRotationGizmoIndex = 0
    Catch ex As Exception
      System.Windows.Forms.MessageBox.Show("MidasControl UserControl_Initialize exception thrown " & ex.ToString)
    End Try
  End Sub
  Private ReadOnly Property Initialized() As Boolean
    Get
      Initialized = coRTex.g_bInit AndAlso m_Me IsNot Nothing
    End Get
  End Property
#End Region

#Region "Displays the camera currently selected in the video Window"
  ''' <summary>
  ''' This is the object shown in PropertyGrid1; RefreshCameraProperties sets its m_Index before
  ''' calling GetValues, and NewCalibration re-reads it for the same index.
  ''' </summary>
  Private m_Camera As New CameraDef
  Private m_iRotationGizmoIndex As Integer
  Private m_iTranslationGizmoIndex As Integer
  Private m_bInitialized As Boolean = False

  ''' <summary>
  ''' Backed by a shared field that defaults to True, so RefreshMe normally reads from the first
  ''' selected camera and uses the motion-capture edit group.
  ''' </summary>
  Private Property SelectedCamerasOnly() As Boolean
    Get
      Return m_bSelectedCamerasOnly
    End Get
    Set(ByVal value As Boolean)
      m_bSelectedCamerasOnly = value
    End Set
  End Property

  ''' <summary>
  ''' Reads every displayed setting from one camera (iFirstCamera) and the global options, then
  ''' rebuilds the NIC list and the property grid; callers include the events,
  ''' SetMasterCamera_Button_Click and outside code.
  ''' </summary>
  Public Shared Sub RefreshMe()
    Dim l As Integer
    Dim m As Integer
    Dim aCapabilities As DataTypes.sCameraCapabilities ' information about a specific camera's capabilities
    Dim rdb As System.Windows.Forms.RadioButton

    m_Me.Initialize_CameraProperties()
    ' Raised for the whole refresh so that the sync combo and sunlight filter handlers ignore the
    ' SelectedIndex and state changes made below.
    m_Me.m_bRefreshing = True
    m_Me.R12_SubSampleMode_CheckBox.Checked = m_R12_bUltraHighSpeedMode
    Dim iCameraCount As Integer = Project_GetNumberOfCameras()
    Dim iFirstCamera As Integer = -1

    If m_Me.SelectedCamerasOnly Then
      ' When no camera is selected the loop runs to completion and leaves iFirstCamera equal to
      ' iCameraCount; for example with 3 cameras it ends at 3, and with 0 cameras the loop does
      ' not run and 0 still equals the count, so the next line maps both cases to -1.
      For iFirstCamera = 0 To iCameraCount - 1
        If 0 <> Camera_IsSelected(iFirstCamera) Then
          Exit For
        End If
      Next iFirstCamera

      If iFirstCamera = iCameraCount Then iFirstCamera = -1
      Cameras_SetEditGroup(eEditGroup.egMOTION_CAPTURE)
    Else
      ' In edit-all mode camera 0 serves as the source of the displayed values.
      iFirstCamera = 0
      Cameras_SetEditGroup(eEditGroup.egEDIT_ALL)
    End If
    ' With no source camera only gbAdvanced is disabled; the centroid and visualisation groups
    ' keep their previous enabled state and checked buttons.
    If iFirstCamera = -1 Then
      m_Me.gbAdvanced.Enabled = False
    Else
      m_Me.gbAdvanced.Enabled = True
      m_Me.gbCentroidMode.Enabled = True
      m_Me.gbGSViz.Enabled = True

      l = Raptor_GetHardwareMode(iFirstCamera)
      ' Each radio button's Tag holds its integer mode, and exactly the button whose Tag equals
      ' the camera's mode becomes checked; For Each casts every child to RadioButton, so these
      ' group boxes must contain only radio buttons.
      For Each rdb In m_Me.gbCentroidMode.Controls
        rdb.Checked = CInt(rdb.Tag) = l
      Next
      m = Raptor_GetGSVizMode(iFirstCamera)
      For Each rdb In m_Me.gbGSViz.Controls
        rdb.Checked = CInt(rdb.Tag) = m
      Next

      ' The capability flags decide which options this camera model can use; for example, without
      ' bGSFloor the above-floor visualisation, the minimum-pixel slider and its label are
      ' disabled.
      aCapabilities = New DataTypes.sCameraCapabilities
      Camera_GetCapabilities(iFirstCamera, aCapabilities)
      m_Me.rbGSVizAboveFloor.Enabled = aCapabilities.bGSFloor
      m_Me.rbGSCent.Enabled = aCapabilities.bCentroids
      m_Me.rbEdgeCent.Enabled = aCapabilities.bEdges
      m_Me.sldGSMin.Enabled = aCapabilities.bGSFloor
      m_Me.GSThresh.Enabled = aCapabilities.bGSFloor
      m_Me.sldGSMar.Enabled = aCapabilities.bGSMargin
      m_Me.gsMarginLabel.Enabled = aCapabilities.bGSMargin
      m_Me.sldAsymLimit.Enabled = aCapabilities.bGSAsyLimit
      m_Me.lblAsymLimit.Enabled = aCapabilities.bGSAsyLimit

      m_Me.sldGSMin.SetValue(CDbl(Raptor_GetGSMinPixel(iFirstCamera)))
      m_Me.sldGSMar.SetValue(CDbl(Raptor_GetGSMargin(iFirstCamera)))
      m_Me.sldAsymLimit.SetValue(CDbl(Raptor_GetOvalLimit(iFirstCamera)))
    End If

    ' The flag must be 0, 1 or 2 to index the array; setting Checked does not raise Click, so the
    ' shape-analysis handlers are not re-entered here.
    m_Me.ShapeAnalysisOption(TrackControl_GetShapeAnalysisFlag()).Checked = True

    ' Refresh lens info
    RefreshLensInfo()

    ' The sync options are used directly as combo indexes, so each returned value must be within
    ' that combo's item count.
    m_Me.SlaveCameraSync_Combo.SelectedIndex = Eagle_GetHardwareSyncOption()
    m_Me.MasterCameraSync_Combo.SelectedIndex = Eagle_GetStudioSyncOption()
    m_Me.RefreshDedicatedNicAddressCombo(True)
    m_Me.RefreshCameraProperties()

    m_Me.m_bInitialized = True
    m_Me.m_bRefreshing = False
  End Sub

  ''' <summary>
  ''' Shows lens data only when exactly one camera is selected, using i as a tri-state: -1 means
  ''' none found, -2 means more than one, and any other value is the single camera index.
  ''' </summary>
  Public Shared Sub RefreshLensInfo()
    Dim iZoom As UInt32
    Dim iMagnification As UInt32
    Dim iFNumber As UInt32
    Dim iMinFocus As UInt32
    Dim iMinAperture As UInt32
    Dim iFocus As UInt32
    Dim i As Integer = -1
    For c As Integer = 0 To Project_GetNumberOfCameras() - 1
      If (0 <> Camera_IsSelected(c)) Then
        If (-1 = i) Then
          i = c
        Else
          ' For example, with cameras 2 and 5 selected, i becomes 2 at camera 2, then -2 at camera
          ' 5, and the loop stops early.
          i = -2
          Exit For
        End If
      End If
    Next
    If -2 = i Then
      m_Me.lblZoom.Text = "<multiple cameras selected>"
      m_Me.lblLensID.Text = "<multiple cameras selected>"
      Exit Sub
    ElseIf -1 = i Then
      m_Me.lblZoom.Text = "<no camera selected>"
      m_Me.lblLensID.Text = "<no camera selected>"
      Exit Sub
    End If
    ' Collect
    If 0 <> Condor_GetLensInfo(i, iZoom, iMagnification, iFNumber, iMinFocus, iMinAperture, iFocus) Then
      m_Me.lblZoom.Text = "<could not query lens info>"
      m_Me.lblLensID.Text = "<could not query lens info>"
      Exit Sub
    End If
    ' Set to UI
    m_Me.lblZoom.Text = iZoom.ToString()
    ' A magnification of zero is taken to mean the lens has no electronic control.
    If 0 = iMagnification Then
      m_Me.lblLensID.Text = "lens without electronic control"
    Else
      m_Me.lblLensID.Text = "lens with electronic control"
    End If
  End Sub
#End Region

  ' set 2d visualization mode for selected cameras
  Private Sub rbGSViz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbGSVizUnprocessed.Click, rbGSVizAboveThreshold.Click, rbGSVizAboveFloor.Click
    ' The Tag carries the mode value; Click fires only on user interaction, so RefreshMe checking
    ' these buttons does not send a mode to the cameras.
    Dim _mode As Integer = CInt(DirectCast(sender, RadioButton).Tag)
    Dim iResult As Integer = Raptor_SetGSVizMode(_mode, -1)
    If iResult <> 0 Then MsgBox("Error setting Greyscale visualization mode.", MsgBoxStyle.OkOnly, Nothing)
  End Sub

  ' set centroid algorithm for selected cameras
  Private Sub rbCent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEdgeCent.Click, rbGSCent.Click
    Dim _mode As Integer = CInt(DirectCast(sender, RadioButton).Tag)
    Dim iResult As Integer = Raptor_SetHardwareMode(_mode, -1)
    If iResult <> 0 Then MsgBox("Error setting centroid calculation method.", MsgBoxStyle.OkOnly, Nothing)

  End Sub

  ''' <summary>
  ''' CInt rounds the slider's Double to the nearest integer with ties to even, so 2.5 is sent as 2
  ''' and 3.5 as 4.
  ''' </summary>
  Private Sub sldGSMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldGSMin.ValueChanged
    Raptor_SetGSMinPixel(CInt(sldGSMin.Value), -1)
  End Sub

  Private Sub sldGSMar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldGSMar.ValueChanged
    Raptor_SetGSMargin(CInt(sldGSMar.Value), -1)
  End Sub

  Private Sub sldAsymLimit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldAsymLimit.ValueChanged
    Raptor_SetOvalLimit(CInt(sldAsymLimit.Value), -1)
  End Sub

  ''' <summary>
  ''' Although named CheckedChanged, these handlers are bound to Click, so only a user click sets
  ''' the flag; RefreshMe's programmatic check does not.
  ''' </summary>
  Private Sub ShapeAnalysisOption_None_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShapeAnalysisOption_None.Click
    TrackControl_SetShapeAnalysisFlag(eShapeAnalysis.ShapeOFF)
    SetStatusBarText("Shape Analysis: None", True)
  End Sub

  Private Sub ShapeAnalysisOption_Normal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShapeAnalysisOption_Normal.Click
    TrackControl_SetShapeAnalysisFlag(eShapeAnalysis.ShapeON)
    SetStatusBarText("Shape Analysis: Normal", True)
  End Sub

  Private Sub ShapeAnalysisOption_Weak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShapeAnalysisOption_Weak.Click
    TrackControl_SetShapeAnalysisFlag(eShapeAnalysis.ShapeWEAK)
    SetStatusBarText("Shape Analysis: Weak", True)
  End Sub

#Region "Changes rom in selected Cameras"
  Private Sub NewRomButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewRomButton.Click
    CameraDownload.LoadOrPop(Nothing)
  End Sub
#End Region

  ''' <summary>
  ''' Pauses before RefreshMe so the sync combos are re-read after the master change.
  ''' </summary>
  Private Sub SetMasterCamera_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetMasterCamera_Button.Click
    Eagle_SetMasterCamera()
    Sleep(1000)
    RefreshMe()
  End Sub

#Region "Laser Fence Settings"
  Private Sub SunLightFilter_cb_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SunLightFilter_cb.CheckStateChanged
    ' Ignores changes made before global init or during RefreshMe; the CheckState enum value is
    ' passed through as is.
    If Not g_bInit Then Exit Sub
    If m_Me.m_bRefreshing Then Exit Sub
    Eagle_SetSunlightFilter(SunLightFilter_cb.CheckState)
  End Sub


#End Region

#Region "Studio Camera Syncronization "
  ''' <summary>
  ''' The cameras panel is refreshed as well because the studio sync option also affects what it
  ''' shows.
  ''' </summary>
  Private Sub MasterCameraSync_Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MasterCameraSync_Combo.SelectedIndexChanged
    If m_Me.m_bRefreshing Then Exit Sub
    Eagle_SetStudioSyncOption(MasterCameraSync_Combo.SelectedIndex)
    MainForm.ctlCamerasPanel.RefreshMe()
  End Sub

  Private Sub SlaveCameraSync_Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlaveCameraSync_Combo.SelectedIndexChanged
    If m_Me.m_bRefreshing Then Exit Sub
    Eagle_SetHardwareSyncOption(SlaveCameraSync_Combo.SelectedIndex)
  End Sub

  Private Sub TellCamsTheNetwork_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TellCamsTheNetwork_Button.Click
    Eagle_TellCamerasTheNetwork()
  End Sub
#End Region

#Region "Set My IP Address"
  ''' <summary>
  ''' m_bRefreshingNic guards the combo's SelectedIndexChanged handler while
  ''' RefreshDedicatedNicAddressCombo rebuilds the list.
  ''' </summary>
  Private m_bRefreshingNic As Boolean
  Private m_bValidSdkIP As Boolean
  ''' <summary>
  ''' Count and numeric values of the local addresses from the last refresh; IPAddress_IsOneOfMine
  ''' reads only the first m_nCards entries.
  ''' </summary>
  Private Shared m_nCards As Integer
  Private Shared m_Addresses(9) As Integer

  Private Sub DedicatedNicAddressCombo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DedicatedNicAddressCombo.DropDown
    RefreshDedicatedNicAddressCombo(False)
  End Sub

  ''' <summary>
  ''' Assigning SelectedIndex inside the refresh raises this event again, and the m_bRefreshingNic
  ''' check stops that from recursing into Eagle_SetHostAddress.
  ''' </summary>
  Private Sub DedicatedNicAddressCombo_click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DedicatedNicAddressCombo.SelectedIndexChanged
    If Not g_bInit Then Exit Sub
    If m_bRefreshingNic Then Exit Sub
    If m_bRefreshingNic Then Exit Sub

    ' With nothing selected, the list is rebuilt with the stored host address appended, so the
    ' selection returns to the current setting.
    If DedicatedNicAddressCombo.SelectedIndex = -1 Then
      ' Not a valid IP address
      RefreshDedicatedNicAddressCombo(True)
      Return
    End If

    Dim iResult As Integer = Eagle_SetHostAddress(DedicatedNicAddressCombo.Text)
    If iResult = -1 Then MsgBox("Not a valid IP address", MsgBoxStyle.OkOnly, Nothing)
    ' The combo text is stored whatever the call returned, and the following refresh selects the
    ' entry matching it.
    EagleHostIPAddress = DedicatedNicAddressCombo.Text
    RefreshDedicatedNicAddressCombo(False)
  End Sub

  ''' <summary>
  ''' Rebuilds the list from the machine's addresses (at most 10), selects the entry equal to
  ''' EagleHostIPAddress, and with bIncludeMissingItem appends that address when no local entry
  ''' matches.
  ''' </summary>
  Public Sub RefreshDedicatedNicAddressCombo(ByVal bIncludeMissingItem As Boolean)
    Dim sbAddress As StringBuilder = New StringBuilder(256)
    Dim iResult As Integer
    Dim i, j As Integer
    Dim iAddr(9) As Integer
    m_bRefreshingNic = True
    j = IPAddress_GetAllOfMine(iAddr, 10)
    m_nCards = j
    ' The shared array now refers to this call's buffer, and m_nCards limits how much of it is
    ' read.
    m_Addresses = iAddr
    ' Clearing the items also resets SelectedIndex to -1, which the missing-item check below
    ' depends on.
    DedicatedNicAddressCombo.Items.Clear()
    For i = 0 To j - 1
      iResult = IPAddress_ConvertLongToString(iAddr(i), sbAddress)
      DedicatedNicAddressCombo.Items.Add(sbAddress.ToString())
      If sbAddress.ToString() = EagleHostIPAddress Then
        DedicatedNicAddressCombo.SelectedIndex = i
      End If
    Next i
    If bIncludeMissingItem Then
      If DedicatedNicAddressCombo.SelectedIndex = -1 Then
        DedicatedNicAddressCombo.Items.Add(EagleHostIPAddress)
        ' j is the number of real addresses, so the appended item lands at index j; for example,
        ' with two local addresses and an unmatched stored one, items 0 and 1 are local and item 2
        ' is selected and drawn red.
        DedicatedNicAddressCombo.SelectedIndex = j
      End If
    End If
    m_bRefreshingNic = False
  End Sub
#End Region

  Private m_bRefreshing As Boolean = False
  Private ShapeAnalysisOption(2) As RadioButton
  Private Shared m_bSelectedCamerasOnly As Boolean = True

#Region "Handle Camera Properties"
  ''' <summary>
  ''' Binds the grid to m_Camera for the index GetSelectedCamera returns, reloading its values first
  ''' so the grid shows current data.
  ''' </summary>
  Private Sub RefreshCameraProperties()
    Dim i As Integer = GetSelectedCamera()
    m_Me.m_Camera.m_Index = i
    m_Me.m_Camera.GetValues()
    m_Me.PropertyGrid1.SelectedObject = m_Me.m_Camera
    m_Me.PropertyGrid1.Refresh()
  End Sub
  Private Sub PropertyGrid1_SelectedGridItemChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles PropertyGrid1.SelectedGridItemChanged
    RefreshGizmos()
  End Sub

  ''' <summary>
  ''' Removes any existing gizmos first, so at most one translation and one rotation gizmo exist,
  ''' then enables the one matching the selected row label.
  ''' </summary>
  Private Sub RefreshGizmos()
    If (m_iRotationGizmoIndex <> 0) Then
      GizmoManager_DisableGizmo(m_iRotationGizmoIndex)
      m_iRotationGizmoIndex = 0
    End If
    If (m_iTranslationGizmoIndex <> 0) Then
      GizmoManager_DisableGizmo(m_iTranslationGizmoIndex)
      m_iTranslationGizmoIndex = 0
    End If

    Dim oItem As System.Windows.Forms.GridItem = PropertyGrid1.SelectedGridItem
    If IsNothing(oItem) Then
      Exit Sub
    End If

    Dim oDef As Def
    Dim iTypeId As Integer
    Dim strKey As String

    oDef = CType(PropertyGrid1.SelectedObjects(0), Def)
    iTypeId = oDef.TypeId
    strKey = oItem.Label
    ' The label is matched against resource strings, so the display names must equal those
    ' resources, apart from case under Option Compare Text.
    If (strKey = My.Resources.strX Or strKey = My.Resources.strY Or strKey = My.Resources.strZ) Then
      m_iTranslationGizmoIndex = GizmoManager_EnableGizmo(6, m_Camera.m_Index, "TRANSLATION")
    End If
    If (strKey = My.Resources.strAzimuth Or strKey = My.Resources.strElevation Or strKey = My.Resources.strRoll) Then
      m_iRotationGizmoIndex = GizmoManager_EnableGizmo(6, m_Camera.m_Index, "ROTATION")
    End If
  End Sub

  Private Sub HideGizmos()
    If (m_iRotationGizmoIndex <> 0) Then
      GizmoManager_DisableGizmo(m_iRotationGizmoIndex)
      m_iRotationGizmoIndex = 0
    End If
    If (m_iTranslationGizmoIndex <> 0) Then
      GizmoManager_DisableGizmo(m_iTranslationGizmoIndex)
      m_iTranslationGizmoIndex = 0
    End If
  End Sub

  Private Shared m_bHasKeyboardFocus As Boolean = False
  ''' <summary>
  ''' m_bHasKeyboardFocus records whether this grid took keyboard focus, so ClearPropertySelection
  ''' releases it only in that case.
  ''' </summary>
  Private Sub PropertyGrid1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertyGrid1.Enter
    GetKeyboardFocus(CType(sender, Control))
    m_bHasKeyboardFocus = True
  End Sub

  Private Sub PropertyGrid1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertyGrid1.Leave
    ReleaseKeyboardFocus()
    m_bHasKeyboardFocus = False
  End Sub
  ''' <summary>
  ''' Re-reads values for the camera already bound, without changing m_Index, and repaints the grid.
  ''' </summary>
  Public Shared Sub NewCalibration()
    m_Me.m_Camera.GetValues()
    m_Me.PropertyGrid1.Refresh()
  End Sub

  ''' <summary>
  ''' An out-of-range index is ignored; for example, with 3 tabs any value outside 0 to 2 leaves the
  ''' selection as it was.
  ''' </summary>
  Public Shared Sub SetTab(ByVal iTab As Integer)
    If iTab < 0 Or iTab > m_Me.TabControl1.Tabs.Count - 1 Then
      Exit Sub
    End If
    m_Me.TabControl1.SelectedTabIndex = iTab
  End Sub
#End Region

#Region "External Call to Clean Up"
  Public Shared Sub ClearPropertySelection()
    ClearPropertySelection(m_Me.PropertyGrid1)
    If m_bHasKeyboardFocus Then
      ReleaseKeyboardFocus()
    End If
  End Sub
  ''' <summary>
  ''' Moves the selection to the first row under the grid root: if the selected row's parent is not
  ''' the root, it steps up once more, so a row inside a category resolves to the root's first
  ''' entry.
  ''' </summary>
  Public Shared Sub ClearPropertySelection(ByRef gridProperties As System.Windows.Forms.PropertyGrid)
    Try
      If Not IsNothing(gridProperties.SelectedGridItem) Then
        If Not IsNothing(gridProperties.SelectedGridItem.Parent) Then
          Dim oParentItem As System.Windows.Forms.GridItem = gridProperties.SelectedGridItem.Parent
          If Not (TypeOf oParentItem Is System.Windows.Forms.PropertyGridInternal.IRootGridEntry) Then
            oParentItem = oParentItem.Parent
          End If
          gridProperties.SelectedGridItem = oParentItem.GridItems.Item(0)
        End If
      End If
    Catch ex As Exception
      ' Failures are reported on the status bar instead of being raised to the caller.
      SetStatusBarText("Error clearing the treeview property selection: " & ex.Message, True)
    End Try
  End Sub
#End Region

#Region "Focus"
  ''' <summary>
  ''' Each focus button sends one fixed adjustment step, and the -1 argument replaces a camera index
  ''' as in the other handlers.
  ''' </summary>
  Private Sub brnFocusZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles brnFocusZero.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.ZERO, -1)
  End Sub

  Private Sub btnFocusDec100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusDec100.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.DEC_100, -1)
  End Sub

  Private Sub btnFocusDec50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusDec50.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.DEC_50, -1)
  End Sub

  Private Sub btnFocusDec10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusDec10.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.DEC_10, -1)
  End Sub

  Private Sub btnFocusInc10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusInc10.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.INC_10, -1)
  End Sub

  Private Sub btnFocusInc50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusInc50.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.INC_50, -1)
  End Sub

  Private Sub btnFocusInc100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusInc100.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.INC_100, -1)
  End Sub

  Private Sub btnFocusInfinity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFocusInfinity.Click
    Condor_AdjustLensFocus(eCondorFocusAdjustment.INFINITY, -1)
  End Sub

#End Region

#Region "Aperture"
  ''' <summary>
  ''' The aperture buttons follow the same pattern as the focus buttons, one fixed step per button.
  ''' </summary>
  Private Sub btnapertureClosed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureClosed.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.CLOSED, -1)
  End Sub

  Private Sub btnapertureDec10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureDec10.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.DEC_10, -1)
  End Sub

  Private Sub btnapertureDec5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureDec5.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.DEC_5, -1)
  End Sub

  Private Sub btnapertureDec1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureDec1.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.DEC_1, -1)
  End Sub

  Private Sub btnapertureInc1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureInc1.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.INC_1, -1)
  End Sub

  Private Sub btnapertureInc5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureInc5.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.INC_5, -1)
  End Sub

  Private Sub btnapertureInc10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureInc10.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.INC_10, -1)
  End Sub

  Private Sub btnapertureOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnapertureOpen.Click
    Condor_AdjustLensAperture(eCondorApertureAdjustment.OPEN, -1)
  End Sub
#End Region

#Region "Sub Sampling Mode"
  ''' <summary>
  ''' The checkbox value is stored first so that WriteValues saves it, and a positive result from
  ''' Cameras_SetUltraHighSpeedMode leads either to a disconnect (source E1) or to a notice that the
  ''' change applies on the next connection.
  ''' </summary>
  Private Sub R12_SubSampleMode_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles R12_SubSampleMode_CheckBox.Click
    m_R12_bUltraHighSpeedMode = R12_SubSampleMode_CheckBox.Checked
    If (0 < Cameras_SetUltraHighSpeedMode(m_R12_bUltraHighSpeedMode)) Then
      If (g_iCollectionSource = SOURCE_E1) Then
        MsgBox("Rebooting cameras into new mode", MsgBoxStyle.OkOnly, Nothing)
        MainForm.ctlLiveModeDashBoard.Disconnect()
      Else
        MsgBox("This change will be applied when connecting to cameras", MsgBoxStyle.OkOnly, Nothing)
      End If
    End If
  End Sub
  ''' <summary>
  ''' Shared so ReadValues and WriteValues can persist it without an instance; RefreshMe copies it
  ''' into the checkbox.
  ''' </summary>
  Private Shared m_R12_bUltraHighSpeedMode As Boolean = False
#End Region

#Region "SaveLoad Reader/Writer"
  Public Shared Sub ReadValues(ByVal reader As ConfigFileReader)
    ' False is passed as the default for the key, and the value is applied to the cameras at once,
    ' with the result not checked.
    m_R12_bUltraHighSpeedMode = reader.ReadValue("R12_UltraHighSpeedMode", False)
    Cameras_SetUltraHighSpeedMode(m_R12_bUltraHighSpeedMode)
  End Sub

  Public Shared Sub WriteValues(ByVal writer As ConfigFileWriter)
    writer.WriteValue("R12_UltraHighSpeedMode", m_R12_bUltraHighSpeedMode)
  End Sub
#End Region

  ''' <summary>
  ''' Compares the item against each cached local address as text, using the converter's return
  ''' value as the string length; it also sets m_bValidSdkIP, which DropDownClosed reads.
  ''' </summary>
  Private Function IPAddress_IsOneOfMine(ByVal Address As Object) As Boolean
    Dim j As Integer
    Dim i As Integer
    Dim SDKIPAddress As String
    Dim IPString As StringBuilder = New StringBuilder(64)
    For j = 0 To (m_nCards - 1)
      i = IPAddress_ConvertLongToString(m_Addresses(j), IPString)
      SDKIPAddress = IPString.ToString().Substring(0, i)
      ' Equals on the item object is the String comparison, which is case-sensitive and not
      ' affected by Option Compare Text.
      If Address.Equals(SDKIPAddress) = True Then
        m_bValidSdkIP = True
        Return (True)
      End If
    Next
    m_bValidSdkIP = False
    Return (False)
  End Function

  ''' <summary>
  ''' Owner-draws each address, painting in red the addresses that are not local; when nothing is
  ''' selected, only the item equal to SelectedText is red.
  ''' </summary>
  Private Sub DedicatedNicAddressCombo_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles DedicatedNicAddressCombo.DrawItem
    Dim SDKIPAddress As String
    SDKIPAddress = m_Me.DedicatedNicAddressCombo.Items.Item(e.Index).ToString

    Dim br As New SolidBrush(Drawing.Color.Black)
    Dim SelectedItem As String = ""

    If (m_Me.DedicatedNicAddressCombo.SelectedIndex = -1) Then
      SelectedItem = m_Me.DedicatedNicAddressCombo.SelectedText
      If (SDKIPAddress = SelectedItem) Then
        br = New SolidBrush(Drawing.Color.Red)
      End If
    Else
      ' This call overwrites m_bValidSdkIP, so after a redraw the flag reflects the last item
      ' drawn.
      If IPAddress_IsOneOfMine(DedicatedNicAddressCombo.Items(e.Index)) Then
        m_Me.DedicatedNicAddressCombo.ForeColor = Drawing.Color.Black
      Else
        br = New SolidBrush(Drawing.Color.Red)
      End If
    End If

    e.DrawBackground()
    e.Graphics.DrawString(SDKIPAddress, DedicatedNicAddressCombo.Font, br, New PointF(e.Bounds.X, e.Bounds.Y))
    e.DrawFocusRectangle()
  End Sub

  ''' <summary>
  ''' Colours the closed combo's text from m_bValidSdkIP, as left by the most recent DrawItem that
  ''' reached IPAddress_IsOneOfMine.
  ''' </summary>
  Private Sub DedicatedNicAddressCombo_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles DedicatedNicAddressCombo.DropDownClosed
    If (m_bValidSdkIP = False) Then
      DedicatedNicAddressCombo.ForeColor = Drawing.Color.Red
    Else
      DedicatedNicAddressCombo.ForeColor = Drawing.Color.Black
    End If
  End Sub
End Class
