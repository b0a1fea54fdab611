' Keeps pane 0 of the main graphics control in step with this popup: UpdateViewSelection reads the
' pane's bound data type into the view radio buttons, ortho combo and model-pose box, and the
' radio, combo and model-pose handlers rebind the pane in return. The sign of the bound type
' carries the model-pose choice (negative when cbModelPose is checked), so every bind multiplies
' by -1 or 1 and every read takes Math.Abs. Check boxes write display flags to m_LayoutManager
' under TYPE_3D, and the scene-file combo, scene origin/rotation text, depth and camera-count
' controls pass their values to the native display and scene calls. Two guard fields stop feedback
' loops: bInitializing while the designer builds the form, and bUpdatingView while code sets the
' view controls. Scene transform edits turn on gizmos whose indices are kept until focus leaves or
' the form closes.
Option Strict Off
Option Explicit On

Imports System.Text

Partial Friend Class ThreeDPopup
    Inherits SmartForm
    ''' <summary>
    ''' True only while UpdateViewSelection is setting the radios, ortho combo and cbModelPose, so
    ''' that their change handlers return at once instead of rebinding the pane a second time.
    ''' </summary>
    Private bUpdatingView As Boolean = False
    Public xPos As Short
    Public yPos As Short

    ''' <summary>
    ''' True only while InitializeComponent runs. Check-box handlers that test it do not write
    ''' layout flags for the check states the designer sets; handlers that do not test it still run
    ''' during that time.
    ''' </summary>
    Public bInitializing As Boolean

    'gizmo array index
    Private m_iSceneTranslationGizmo As Integer = -1
    ''' <summary>
    ''' Both gizmo indices use -1 to mean that no gizmo is held. The Leave and FormClosing handlers
    ''' disable a gizmo only when its index is not -1, and then set it back to -1 so it is never
    ''' disabled twice.
    ''' </summary>
    Private m_iSceneRotationGizmo As Integer = -1


    ''' <summary>
    ''' The flag is raised before InitializeComponent and lowered after it, so check-state events
    ''' raised by the designer code are seen as initialization.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        bInitializing = True
        InitializeComponent()
        bInitializing = False

        ' A device picked in the selector popup rebinds pane 0 as a reference-camera view through
        ' BackdropSelected.
        AddHandler VideoDeviceSelectorPopup.SelectionMade, AddressOf BackdropSelected

    End Sub

    ''' <summary>
    ''' Binds pane 0 as a reference-camera view showing the chosen device, or with an empty device
    ''' ID when Nothing is passed. Then it refreshes the backdrop text and hides the selector. Any
    ''' exception is caught and dropped, and every step after the throwing call is skipped.
    ''' </summary>
    Private Sub BackdropSelected(ByVal selectedDevice As VideoDeviceSelector.KnownReferenceVideoDevices)
        Try
            ' With cbModelPose checked the factor is -1, so the pane is bound as
            ' -TYPE_3D_REFCAMERA. UpdateViewSelection later reads that negative sign back as model
            ' pose.
            Dim viewTypeResult As Integer = IIf(cbModelPose.Checked, -1, 1)
            If selectedDevice Is Nothing Then
                MainForm.GraphicsControl.BindPane(0, viewTypeResult * TYPE_3D_REFCAMERA, "", "")
            Else
                MainForm.GraphicsControl.BindPane(0, viewTypeResult * TYPE_3D_REFCAMERA, selectedDevice.DeviceID, "")
            End If
            RefreshBackdropText()
            VideoDeviceSelectorPopup.Hide()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the base refresh first, then reloads every control on this popup from the current
    ''' display and scene state.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        RefreshMe()

    End Sub

    ''' <summary>
    ''' Loads the controls from native state in this order: view selection, the scene list and the
    ''' current scene file, scene origin and orientation, force scale, the two camera depth limits
    ''' and values, and the camera-count limit. The return codes of the native calls are stored but
    ''' not checked.
    ''' </summary>
    Public Sub RefreshMe()
        Dim iResult As Integer
        Dim sSceneFileName As String
        Dim sFileNameBuilder As StringBuilder
        Dim i As Integer
        Dim sListFileName As String
        Dim fForceFactor As Single
        Dim iCameras As Integer
        Dim iTargetDof As Integer

        UpdateViewSelection()


        ' populate the combobox and select the current scene file.
        RepopulateScenesList()

        ' The builder is given MAX_PATH capacity as the buffer that SceneControl_GetFile writes
        ' the scene path into.
        sFileNameBuilder = New StringBuilder(MAX_PATH)
        iResult = SceneControl_GetFile(sFileNameBuilder)
        sSceneFileName = sFileNameBuilder.ToString()

        ' Clearing the selection first means that when no list entry matches the loaded scene,
        ' nothing is shown. If several entries match, the last one wins because the loop does not
        ' stop early.
        cbSceneFile.SelectedIndex = -1
        For i = 0 To cbSceneFile.Items.Count - 1
            sListFileName = cbSceneFile.Items(i).ToString
            ' The list holds the trimmed form built by RepopulateScenesList, not the path returned
            ' by SceneControl_GetFile, so the two are compared with Filename_IsSamePath rather
            ' than plain string equality.
            If Filename_IsSamePath(sSceneFileName, sListFileName) Then
                cbSceneFile.SelectedIndex = i
            End If
        Next i

        ' Init the scene translation text.
        Dim pTranVectorArray(2) As Double
        ' The three array slots, indices 0 to 2, receive the x, y and z of the scene origin, which
        ' TripleToString then formats for the text box.
        iResult = SceneControl_GetOrigin(pTranVectorArray(0), _
                pTranVectorArray(1), _
                pTranVectorArray(2))
        txtSceneOrigin.SetText(TripleToString(pTranVectorArray))

        ' Init the scene orientation text.
        Dim pOrientArray(2) As Double
        iResult = SceneControl_GetOrientation(pOrientArray(0), _
                pOrientArray(1), _
                pOrientArray(2))
        txtSceneRotation.SetText(TripleToString(pOrientArray))

        ' Init the force arrow factor scale
        fForceFactor = MainDisplay_GetForceFactor()
        ' The force factor is shown through CStr, and ForceVectorScaleTextEdit_Change reads it
        ' back with CSng.
        ForceVectorScaleTextEdit.SetText(CStr(fForceFactor))

        'Set the max camera depth slider
        CamDOFUpDown.Maximum = (30000 / Calibration_GetUnitsFactor(Nothing))
        iTargetDof = MainDisplay_GetDrawingFieldOfViewDepth()
        CamDOFUpDown.SetValue(iTargetDof)

        'Set the max studio camera depth slider
        StudioCamDOFUpDown.Maximum = (30000 / Calibration_GetUnitsFactor(Nothing))
        iTargetDof = MainDisplay_GetStudioCamDrawingFieldOfViewDepth()
        StudioCamDOFUpDown.SetValue(iTargetDof)

        'Set the max number of cameras for cam coverage display
        iCameras = System_GetAbsMaxNumberOfCameras()
        ' The camera-count control is capped at the system's absolute maximum number of cameras.
        NumCamerasUpDown.Maximum = iCameras

    End Sub

    ''' <summary>
    ''' Remembers the selected item, rebuilds the list, then finds that item again by value. If the
    ''' file is no longer listed, IndexOf returns -1 and the selection is cleared.
    ''' </summary>
    Private Sub cbSceneFile_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSceneFile.DropDown
        ' Repopulate all the time because the user might have added a scene file this session.
        Dim oSelected As Object = cbSceneFile.SelectedItem
        RepopulateScenesList()
        If oSelected IsNot Nothing Then
            cbSceneFile.SelectedIndex = cbSceneFile.Items.IndexOf(oSelected)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list so that index 0 is always "&lt;NONE&gt;", followed by scene files from the
    ''' working directory and then from the user Scenes folder. DropDownClosed relies on index 0
    ''' meaning no scene.
    ''' </summary>
    Private Sub RepopulateScenesList()
        ' populate the combobox
        Dim sCWD As String
        Dim sUserDir As String
        cbSceneFile.Items.Clear()

        cbSceneFile.Items.Add("<NONE>")

        ' search in the program dir FIRST, then in the user's Scenes directory.
        sCWD = CurDir()
        RepopulateScenesList(sCWD)

        ' The user folder is g_UserFilesDir with "\Scenes\" appended. A folder that does not exist
        ' is skipped by the overload below.
        sUserDir = g_UserFilesDir & "\Scenes\"
        RepopulateScenesList(sUserDir)
    End Sub
    ''' <summary>
    ''' Adds every .fbx or .dae file at the top level of sDir, matched case-insensitively, to the
    ''' combo. Each entry is prefixed with the folder path in symbolized form. A missing folder adds
    ''' nothing.
    ''' </summary>
    Private Sub RepopulateScenesList(ByVal sDir As String)
        Dim sTrimmedFileName As String
        Dim sTrimmedPath As String
        Dim sDirInfo As IO.DirectoryInfo
        If IO.Directory.Exists(sDir) Then
            sTrimmedPath = InsertPathSymbols(sDir)
            ' Any occurrence of the working-directory text is removed from the prefix, so entries
            ' found under the working directory are shown without it.
            sTrimmedPath = sTrimmedPath.Replace(CurDir, "")
            sDirInfo = New IO.DirectoryInfo(sDir)
            ' GetFiles without a search option lists only files directly in sDir, not in
            ' subfolders.
            For Each sFileInfo As IO.FileInfo In sDirInfo.GetFiles
                ' EndsWith with ignoreCase True accepts ".FBX" as well as ".fbx". A name can end
                ' in only one of the two extensions, so each file is added at most once.
                If sFileInfo.Name.EndsWith(".fbx", True, Nothing) Then
                    sTrimmedFileName = sTrimmedPath & sFileInfo.Name
                    cbSceneFile.Items.Add(sTrimmedFileName)
                End If
                If sFileInfo.Name.EndsWith(".dae", True, Nothing) Then
                    sTrimmedFileName = sTrimmedPath & sFileInfo.Name
                    cbSceneFile.Items.Add(sTrimmedFileName)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Applies the combo's selection to the scene when the drop-down closes, even if the selection
    ''' did not change, with a wait cursor shown during the load. The previous cursor is saved first
    ''' and put back at the end.
    ''' </summary>
    Private Sub cbSceneFile_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSceneFile.DropDownClosed
        Dim iResult As Integer
        Dim sTrimmedPath As String
        Dim sCursor As Cursor
        Dim sSelectedFile As String

        ' Save the current cursor
        sCursor = Cursor.Current

        ' Set the busy cursor
        Cursor.Current = Cursors.WaitCursor

        ' Index -1 (nothing selected) and index 0 ("<NONE>") both clear the scene by passing an
        ' empty file name.
        If cbSceneFile.SelectedIndex <= 0 Then
            Dim sStringArg As String = ""
            iResult = SceneControl_SetFile(sStringArg)
        Else
            Dim sStringArg As String
            sSelectedFile = cbSceneFile.Items(cbSceneFile.SelectedIndex).ToString
            ' The entry is turned back from its symbolized form with RemovePathSymbols before it
            ' is passed to SceneControl_SetFile.
            sTrimmedPath = RemovePathSymbols(sSelectedFile)

            sStringArg = sTrimmedPath
            iResult = SceneControl_SetFile(sStringArg)
        End If

        ' Set the cursor back to normal
        Cursor.Current = sCursor

    End Sub

    ''' <summary>
    ''' Each flag handler below follows this pattern. CBool on CheckState gives False for Unchecked
    ''' (0) and True for Checked (1) or Indeterminate (2). The value is stored under TYPE_3D with
    ''' the "UI" source tag.
    ''' </summary>
    Private Sub CheckLinearVel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLinearVel.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMLinearVel", CBool(CheckLinearVel.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckLinearAcc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLinearAcc.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMLinearAcc", CBool(CheckLinearAcc.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckAngularVel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAngularVel.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMAngularVel", CBool(CheckAngularVel.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckAngularAcc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAngularAcc.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMAngularAcc", CBool(CheckAngularAcc.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckGravityVector_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckGravityVector.CheckStateChanged
        If Not bInitializing Then
            ' The flag key here is "ShowSegCOMGravityVector", so a reader must use that exact
            ' string.
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMGravityVector", CBool(CheckGravityVector.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckJointForces_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckJointForces.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowJointForces", CBool(CheckJointForces.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckJointMoments_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckJointMoments.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowJointMoments", CBool(CheckJointMoments.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckGlobalCOM_CheckedStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGlobalCOM.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowGlobalCOM", CBool(CheckGlobalCOM.CheckState), "UI")
        End If
    End Sub
    Private Sub CheckMarkers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMarkers.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowMarkers", CBool(CheckMarkers.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckLinks_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLinks.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowLinks", CBool(CheckLinks.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckSubregions_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSubregions.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSubregions", CBool(CheckSubregions.CheckState), "UI")
        End If
    End Sub
    Private Sub CheckMarkerSetNames_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMarkerSetNames.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowMarkerSetNames", CBool(CheckMarkerSetNames.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckMarkerNumbers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMarkerNumbers.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowMarkerNumbers", CBool(CheckMarkerNumbers.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckTrajectories_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTrajectories.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowTrajectories", CBool(CheckTrajectories.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckVirtualMarkers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckVirtualMarkers.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowVirtualMarkers", CBool(CheckVirtualMarkers.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckUnnamedMarkers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckUnnamedMarkers.CheckStateChanged
        If Not bInitializing Then
            ' This box writes the key "ShowUnnamed", not a name built from the control.
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowUnnamed", CBool(CheckUnnamedMarkers.CheckState), "UI")
        End If
    End Sub

    ''' <summary>
    ''' CheckSkeleton has two handlers for this event. This one stores the layout flag and is
    ''' skipped during initialization. CheckSkeleton_CheckedChanged further down always passes the
    ''' state to MainDisplay_ShowHtrData.
    ''' </summary>
    Private Sub CheckSkeleton_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSkeleton.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSkeleton", CBool(CheckSkeleton.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckSkin_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSkin.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSkin", CBool(CheckSkin.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckScene_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckScene.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowScene", CBool(CheckScene.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckSkeletonAxes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSkeletonAxes.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSkeletonAxes", CBool(CheckSkeletonAxes.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckForces_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckForces.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowForces", CBool(CheckForces.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckForceplateMoments_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckForceplateMoments.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowForceplateMoments", CBool(CheckForceplateMoments.CheckState), "UI")
        End If

    End Sub

    Private Sub CheckForceplateNumbers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckForceplateNumbers.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowForceplateNumbers", CBool(CheckForceplateNumbers.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckBackCalcMarkers_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBackCalcMarkers.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowBackCalcMarkers", CBool(CheckBackCalcMarkers.CheckState), "UI")
        End If
    End Sub

    ''' <summary>
    ''' The layout key for this box is "ShowMotionTrails", which differs from the control's name.
    ''' </summary>
    Private Sub CheckButterflying_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckButterflying.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowMotionTrails", CBool(CheckButterflying.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckCameras_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCameras.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowCameras", CBool(CheckCameras.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckCameraRays_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCameraRays.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowCameraRays", CBool(CheckCameraRays.CheckState), "UI")
        End If
    End Sub


    Private Sub CheckCameraFieldOfView_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCameraFieldOfView.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowCameraFieldOfView", CBool(CheckCameraFieldOfView.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckStudioCameraFieldOfView_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckStudioCameraFieldOfView.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowStudioCameraFieldOfView", CBool(CheckStudioCameraFieldOfView.CheckState), "UI")
        End If
    End Sub
    Private Sub CheckVolume_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckVolume.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowVolume", CBool(CheckVolume.CheckState), "UI")
        End If
    End Sub

    Public Sub CheckKeepCentered_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckKeepCentered.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "KeepCentered", CBool(CheckKeepCentered.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckMirrored_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMirrored.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "Mirrored", CBool(CheckMirrored.CheckState), "UI")
        End If
    End Sub

    Private Sub CheckAutoRotate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAutoRotate.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "AutoRotate", CBool(CheckAutoRotate.CheckState), "UI")
        End If
    End Sub

    ''' <summary>
    ''' Passes the new state to the display. A result of 0 unchecks the box, which raises this event
    ''' again with Unchecked. Because the box is then already False, setting it False again raises
    ''' no further event, so the loop stops after one extra call.
    ''' </summary>
    Private Sub CheckRelativeViewing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckRelativeViewing.CheckStateChanged
        Dim iResult As Integer

        iResult = MainDisplay_SetRelativeViewing(CheckRelativeViewing.CheckState)
        If 0 = iResult Then
            CheckRelativeViewing.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' All four view radios share this handler. CheckedChanged fires both for the radio being
    ''' cleared and for the one being set, so each branch acts only when its radio is now Checked.
    ''' Only the ortho choice enables the direction combo, and only the reference-camera choice
    ''' enables the backdrop box.
    ''' </summary>
    Private Sub RadioView_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _RadioView_3.CheckedChanged, _RadioView_2.CheckedChanged, _RadioView_1.CheckedChanged, _RadioView_0.CheckedChanged
        If bUpdatingView Then Exit Sub

        Dim viewTypeResult As Integer = IIf(cbModelPose.Checked, -1, 1)

        If eventSender Is _RadioView_0 Then
            If _RadioView_0.Checked Then
                MainForm.GraphicsControl.BindPane(0, viewTypeResult * TYPE_3D_PERSPECTIVE, "Current", "")
                _ComboOrthoView.Enabled = False
                txtBackdrop.Enabled = False
            End If
        ElseIf eventSender Is _RadioView_1 Then
            If _RadioView_1.Checked Then
                ' The ortho data type is the combo index plus TYPE_3D_ORTHO_MINUS_X. For example,
                ' index 2 binds TYPE_3D_ORTHO_MINUS_X + 2, and model pose negates it.
                ' UpdateViewSelection reverses this mapping, so the combo items must stay in the
                ' same order as the ortho type constants.
                MainForm.GraphicsControl.BindPane(0, viewTypeResult * (_ComboOrthoView.SelectedIndex() + TYPE_3D_ORTHO_MINUS_X), "Current", "")
                _ComboOrthoView.Enabled = True
                txtBackdrop.Enabled = False
            End If
        ElseIf eventSender Is _RadioView_2 Then
            If _RadioView_2.Checked Then
                MainForm.GraphicsControl.BindPane(0, viewTypeResult * TYPE_3D_REFCAMERA, "Current", "")
                _ComboOrthoView.Enabled = False
                txtBackdrop.Enabled = True
                VideoDeviceSelectorPopup.SelectFirst(True)
            End If
        ElseIf eventSender Is _RadioView_3 Then
            If _RadioView_3.Checked Then
                MainForm.GraphicsControl.BindPane(0, viewTypeResult * TYPE_3D_CAMERA, "Current", "")
                _ComboOrthoView.Enabled = False
                txtBackdrop.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the ortho view when the user picks another direction, using the same index-plus-base
    ''' mapping and model-pose sign as the ortho radio.
    ''' </summary>
    Private Sub ComboView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ComboOrthoView.SelectedIndexChanged
        If bUpdatingView Then Exit Sub

        Dim viewTypeResult As Integer = IIf(cbModelPose.Checked, -1, 1)

        MainForm.GraphicsControl.BindPane(0, viewTypeResult * (_ComboOrthoView.SelectedIndex() + TYPE_3D_ORTHO_MINUS_X), "Current", "")
    End Sub
    Private Sub CheckFloor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckFloor.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowFloor", CBool(CheckFloor.CheckState), "UI")
        End If
    End Sub
    ''' <summary>
    ''' Runs for every check-state change, including those during initialization, because it does
    ''' not test bInitializing.
    ''' </summary>
    Private Sub CheckSkeleton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSkeleton.CheckStateChanged
        MainDisplay_ShowHtrData(CheckSkeleton.CheckState)
    End Sub
    Private Sub CheckMarkerNames_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMarkerNames.CheckStateChanged
        If Not bInitializing Then
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowMarkerNames", CBool(CheckMarkerNames.CheckState), "UI")
        End If
    End Sub

    ''' <summary>
    ''' Hooked to CheckedChanged rather than CheckStateChanged. It passes the state on and shows the
    ''' reminder each time the box becomes checked, with no initialization guard.
    ''' </summary>
    Private Sub CheckCameraCoverage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCameraCoverage.CheckedChanged
        MainDisplay_SetDrawingCameraCoverage(CheckCameraCoverage.CheckState)
        If CheckCameraCoverage.CheckState = CheckState.Checked Then
            MsgBox(" This option applies to the Selected Cameras", MsgBoxStyle.OkOnly, "Reminder")
        End If
    End Sub

    ' Called when the current 3D view changes.  i.e. The user clicks on a different pane.
    Friend Sub UpdateViewSelection()
        Dim bModelPose As Boolean
        ' Pane 0's bound data type is the source of truth. Its sign gives the model-pose state and
        ' its absolute value gives the view kind.
        Dim viewTypeResult As Integer = MainForm.GraphicsControl.GetPaneDataType(0)
        bModelPose = viewTypeResult < 0

        ' The flag must stay True until after cbModelPose is set below, so that neither the radio
        ' handlers nor cbModelPose_CheckedChanged rebind the pane while it is only being read.
        bUpdatingView = True  ' avoid loops
        Select Case Math.Abs(viewTypeResult)
            Case TYPE_3D, TYPE_3D_PERSPECTIVE
                ' a 3D view.
                gbView.Enabled = True
                _RadioView_0.Checked = True
                _ComboOrthoView.Enabled = False
                txtBackdrop.Enabled = False
            ' This range assumes the ortho constants run contiguously from MINUS_X to PLUS_Z. The
            ' combo index is then the absolute type minus the MINUS_X base.
            Case TYPE_3D_ORTHO_MINUS_X To TYPE_3D_ORTHO_PLUS_Z
                gbView.Enabled = True
                _RadioView_1.Checked = True
                _ComboOrthoView.Enabled = True
                _ComboOrthoView.SelectedIndex = Math.Abs(viewTypeResult) - TYPE_3D_ORTHO_MINUS_X
                txtBackdrop.Enabled = False
            Case TYPE_3D_REFCAMERA
                gbView.Enabled = True
                _RadioView_2.Checked = True
                _ComboOrthoView.Enabled = False
                txtBackdrop.Enabled = True
            Case TYPE_3D_CAMERA
                gbView.Enabled = True
                _RadioView_3.Checked = True
                _ComboOrthoView.Enabled = False
                txtBackdrop.Enabled = False
            ' For any type that is not a 3D view, only the view group box is disabled. The radio
            ' and combo keep their last values.
            Case Else
                ' Not a 3D view, so disable.
                gbView.Enabled = False
        End Select
        ' Because bUpdatingView is still True here, setting this box does not trigger the pane
        ' flip in cbModelPose_CheckedChanged.
        cbModelPose.Checked = bModelPose
        bUpdatingView = False
        ' Called after the guard is lowered, so the backdrop text matches the pane that was just
        ' read.
        RefreshBackdropText()
    End Sub


    ''' <summary>
    ''' Shows the alias of pane 0's backdrop device. The pane's context is made current first so
    ''' that the backdrop query applies to pane 0, then the device ID is read and turned into its
    ''' alias.
    ''' </summary>
    Private Sub RefreshBackdropText()
        Dim sDeviceName As String
        Dim sAlias As StringBuilder
        Dim iResult As Integer

        sAlias = New StringBuilder(260)
        iResult = MainDisplay_SetPane(MainForm.GraphicsControl.GetPaneContextByIndex(0))
        iResult = ViewVideo_GetBackdropDevice(sAlias)
        sDeviceName = sAlias.ToString()
        ' The same builder receives the alias, so the device ID is copied into a String on the
        ' line above before the builder is overwritten.
        iResult = ViewVideo_GetAlias(sDeviceName, sAlias)

        txtBackdrop.Text = sAlias.ToString
    End Sub

    ''' <summary>
    ''' Opens the settings popup on its 3D display tab.
    ''' </summary>
    Private Sub ThreeDSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThreeDSettingsButton.Click
        coRTex.SettingsPopup.LoadOrPop(SettingsPopup.TabID.THREED_SHOW, SettingsPopup.TabID.LAST_SHOWN)
    End Sub

    ''' <summary>
    ''' Places the device selector just below the backdrop box while keeping the selector's own
    ''' size. For example, if txtBackdrop's location maps to screen point (400, 300) and the box is
    ''' 20 high, the popup opens at (400, 320). The box's location is converted through gbView, so
    ''' it is taken as relative to gbView.
    ''' </summary>
    Private Sub txtBackdrop_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBackdrop.ButtonCustomClick
        Dim popupScreenPosition As Point = gbView.PointToScreen(txtBackdrop.Location)

        VideoDeviceSelectorPopup.SetRememberedState(popupScreenPosition.X, popupScreenPosition.Y + txtBackdrop.Height, VideoDeviceSelectorPopup.Width, VideoDeviceSelectorPopup.Height, FormWindowState.Normal)
        VideoDeviceSelectorPopup.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' Parses three numbers from the text. On failure it shows a message and leaves the origin
    ''' unchanged. Otherwise it applies the origin and turns the translation gizmo on, keeping its
    ''' index for txtSceneOrigin_Leave to disable.
    ''' </summary>
    Private Sub txtSceneOrigin_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneOrigin.Change
        Dim dTripleArray(2) As Double
        If Not StringToTriple(txtSceneOrigin.Text, dTripleArray) Then
            MsgBox("Invalid translation string", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        SceneControl_SetOrigin(dTripleArray(0), dTripleArray(1), dTripleArray(2))

        'enable the translation gizmo
        m_iSceneTranslationGizmo = GizmoManager_EnableGizmo(23, 0, "TRANSLATION")
    End Sub

    ''' <summary>
    ''' Focusing the origin box turns the translation gizmo on. Leave turns it off again, so it is
    ''' shown only while the box has focus.
    ''' </summary>
    Private Sub txtSceneOrigin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneOrigin.Enter
        'enable the translation gizmo
        m_iSceneTranslationGizmo = GizmoManager_EnableGizmo(23, 0, "TRANSLATION")
    End Sub
    Private Sub txtSceneOrigin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneOrigin.Leave
        If m_iSceneTranslationGizmo <> -1 Then
            GizmoManager_DisableGizmo(m_iSceneTranslationGizmo)
            m_iSceneTranslationGizmo = -1
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the origin edit, but for the scene orientation and the rotation gizmo.
    ''' </summary>
    Private Sub txtSceneRotation_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneRotation.Change
        Dim dTripleArray(2) As Double
        If Not StringToTriple(txtSceneRotation.Text, dTripleArray) Then
            MsgBox("Invalid orientation string", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        SceneControl_SetOrientation(dTripleArray(0), dTripleArray(1), dTripleArray(2))

        'enable the rotation gizmo
        m_iSceneRotationGizmo = GizmoManager_EnableGizmo(23, 0, "ROTATION")
    End Sub

    Private Sub txtSceneRotation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneRotation.Enter
        'enable the rotation gizmo
        m_iSceneRotationGizmo = GizmoManager_EnableGizmo(23, 0, "ROTATION")
    End Sub
    Private Sub txtSceneRotation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSceneRotation.Leave
        If m_iSceneRotationGizmo <> -1 Then
            GizmoManager_DisableGizmo(m_iSceneRotationGizmo)
            m_iSceneRotationGizmo = -1
        End If
    End Sub

    ''' <summary>
    ''' Turns off any gizmo this popup still holds, so none stays enabled after the form closes
    ''' without a Leave event.
    ''' </summary>
    Private Sub ThreeDPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If m_iSceneTranslationGizmo <> -1 Then
            GizmoManager_DisableGizmo(m_iSceneTranslationGizmo)
            m_iSceneTranslationGizmo = -1
        End If
        If m_iSceneRotationGizmo <> -1 Then
            GizmoManager_DisableGizmo(m_iSceneRotationGizmo)
            m_iSceneRotationGizmo = -1
        End If
    End Sub

    Private Sub cbModelPose_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cbModelPose.CheckedChanged
        ' Returns at once while UpdateViewSelection is syncing the box from the pane, because then
        ' the pane already has the right sign.
        If bUpdatingView Then Exit Sub ' avoid loops

        Dim viewTypeResult As Integer = MainForm.GraphicsControl.GetPaneDataType(0)
        Dim paneType As String = MainForm.GraphicsControl.GetPaneDataTypeExtension(0)
        ' Only 3D types are flipped. The sign is negated instead of being read from the box, so
        ' this depends on the pane's sign and the box staying in step, which UpdateViewSelection
        ' ensures. For example, TYPE_3D_CAMERA becomes -TYPE_3D_CAMERA with the same type
        ' extension.
        If GetMajorType(viewTypeResult) = TYPE_3D Then
            ' force it to change, then bind the right base data type.
            viewTypeResult = viewTypeResult * -1

            MainForm.GraphicsControl.BindPane(0, viewTypeResult, paneType, "")
        End If

        ' Force the change immediately
        MainDisplay_RequestRedraw(-1)
    End Sub

    ''' <summary>
    ''' Restores whether the settings splitter is expanded, with True passed as the fallback value.
    ''' The key must match the one WriteExtras uses.
    ''' </summary>
    Protected Overrides Sub ReadExtras(reader As ConfigFileReader)
        MyBase.ReadExtras(reader)
        ExpandableSplitter1.Expanded = reader.ReadValue("KinToolsRTSettingsVisible", True)
    End Sub

    Protected Overrides Sub WriteExtras(writer As ConfigFileWriter)
        MyBase.WriteExtras(writer)
        writer.WriteValue("KinToolsRTSettingsVisible", ExpandableSplitter1.Expanded)
    End Sub

    Private Sub ForceVectorScaleTextEdit_Change(sender As Object, e As EventArgs) Handles ForceVectorScaleTextEdit.Change
        Dim fForceFactor As Single
        ' CSng raises an exception for text that is not a number, and nothing after it runs in
        ' that case. A valid value is stored as a layout flag, sent to the display, and redrawn.
        fForceFactor = CSng(ForceVectorScaleTextEdit.Text)
        m_LayoutManager.SetFlagValue(TYPE_3D, "ForceVectorScale", fForceFactor, "UI")
        MainDisplay_SetForceFactor(fForceFactor)
        ' Force the change immediately
        MainDisplay_RequestRedraw(-1)
    End Sub

    Private Sub CamDOFUpDown_ValueChanged(sender As Object, e As EventArgs) Handles CamDOFUpDown.ValueChanged
        Dim iSceneDof As Integer

        ' A new depth is saved and applied only while the camera field-of-view display is on.
        ' Otherwise the value change is ignored.
        If CheckCameraFieldOfView.Checked Then
            iSceneDof = CInt(CamDOFUpDown.Value)
            m_LayoutManager.SetFlagValue(TYPE_3D, "CameraDepthOfField", iSceneDof, "UI")
            MainDisplay_SetDrawingFieldOfViewDepth(iSceneDof)
            ' Force the change immediately
            MainDisplay_RequestRedraw(-1)
        End If

    End Sub

    Private Sub StudioCamDOFUpDown_ValueChanged(sender As Object, e As EventArgs) Handles StudioCamDOFUpDown.ValueChanged
        Dim iSceneDof As Integer
        ' Works the same way as the camera depth, but is gated by the studio camera field-of-view
        ' box.
        If CheckStudioCameraFieldOfView.Checked Then
            iSceneDof = CInt(StudioCamDOFUpDown.Value)
            m_LayoutManager.SetFlagValue(TYPE_3D, "StudioCameraDepthOfField", iSceneDof, "UI")
            MainDisplay_SetStudioCamDrawingFieldOfViewDepth(iSceneDof)
            ' Force the change immediately
            MainDisplay_RequestRedraw(-1)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the depth controls, the required camera count is always saved and applied, whether or
    ''' not coverage display is on.
    ''' </summary>
    Private Sub NumCamerasUpDown_ValueChanged(sender As Object, e As EventArgs) Handles NumCamerasUpDown.ValueChanged
        Dim iNumCam As Integer
        iNumCam = CInt(NumCamerasUpDown.Value)
        m_LayoutManager.SetFlagValue(TYPE_3D, "CamCoverageNumReq", iNumCam, "UI")
        MainDisplay_ShowCameraCoverageMinCameras(iNumCam)
        ' Force the change immediately
        MainDisplay_RequestRedraw(-1)
    End Sub

    ''' <summary>
    ''' Centers the view on the current selection and requests an immediate redraw.
    ''' </summary>
    Private Sub CenterButton_Click(sender As Object, e As EventArgs) Handles CenterButton.Click
        MainDisplay_CenterSelection()
        MainDisplay_RequestRedraw(-1)
    End Sub

End Class
