' Holds the display settings of several data views, each class deriving from DataViewFlags and
' keeping its values in its own fields. Every setter follows one pattern: it stores the value in
' its field first, then, if notifyDLL is True, pushes it to a native routine (MainDisplay_,
' Kinetics_, XYZGraphs_SetProperty or ViewVideo_SetFrameOffset), and, if notifyUI is True, mirrors
' it onto a form control or refreshes a settings form. RestoreDefaults is the bulk entry point: it
' runs setters with hard-coded defaults and forwards its two notify flags unchanged, so a caller
' decides whether the defaults reach the native side, the UI, both or neither. Booleans reach
' native calls as 1 or 0.
#Region "Imports"

Imports System.IO

Imports EVaRTlib
Imports System.Drawing

#End Region

''' <summary>
''' Keeps no settings of its own; it only supplies the base constructor argument and an empty
''' RestoreDefaults override.
''' </summary>
Class ViewDocFlags
    Inherits DataViewFlags

#Region "Constructor"

    ''' <summary>
    ''' Passes False to the DataViewFlags constructor, as every class in this file does; what that
    ''' flag controls is decided by the base class.
    ''' </summary>
    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Nothing to reset, so both notify flags are ignored and a call changes neither the native
    ''' side nor the UI.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
    End Sub

End Class

''' <summary>
''' Video view settings; the frame offset is pushed to the native video code through
''' ViewVideo_SetFrameOffset and to the playback settings form.
''' </summary>
Class ViewVideoFlags
    Inherits DataViewFlags

#Region "Variable properties"

    ''' <summary>
    ''' Held as Int32 but written only through SetFrameOffset, whose Int16 parameter keeps it within
    ''' -32768 to 32767.
    ''' </summary>
    Dim FrameOffset As Int32 '*** Frame offset for AVI file
    Dim EnableAudio As Boolean '*** Enable/Disable audio
    Dim ShowTimecode As Boolean '*** Show/Hide timecode
    Dim DecoderResolution As Int32 '*** Decoder resolution

#End Region

#Region "Constructor"

    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Resets the frame offset to 0 first, then the timecode and decoder settings, forwarding
    ''' bNotifyDLL and bNotifyUI unchanged to each setter.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
        SetFrameOffset(0, bNotifyDLL, bNotifyUI)
        SetShowTimecode(False, bNotifyDLL, bNotifyUI)
        SetDecoderResolution(0, bNotifyDLL, bNotifyUI)
    End Sub

    ''' <summary>
    ''' The Int16 parameter sets the accepted range: an Int32 argument from a caller must fit -32768
    ''' to 32767, or the narrowing conversion fails before the body runs and the field keeps its old
    ''' value.
    ''' </summary>
    Sub SetFrameOffset(value As Int16, notifyDLL As Boolean, notifyUI As Boolean) '*** Frame offset for AVI file
        FrameOffset = value

        ' The native side receives the same value that was just stored, so field and native state
        ' agree whenever notifyDLL is True.
        If notifyDLL Then ViewVideo_SetFrameOffset(value)
        ' Runs independently of the native call: either, both or neither can happen, so a caller
        ' can update only the playback form or only the native side.
        If notifyUI Then PlaybackSettings.SetAVIFrameOffset(value)
    End Sub
    Sub SetShowTimecode(value As Boolean, notifyDLL As Boolean, notifyUI As Boolean) '*** Show/Hide timecode
    End Sub
    Sub SetDecoderResolution(value As Int32, notifyDLL As Boolean, notifyUI As Boolean) '*** Decoder resolution
    End Sub
End Class


''' <summary>
''' Keeps no settings of its own; RestoreDefaults has nothing to reset.
''' </summary>
Class ViewWebFlags
    Inherits DataViewFlags

#Region "Constructor"

    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Nothing to reset; both notify flags are ignored.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
    End Sub
End Class

''' <summary>
''' Keeps no settings of its own; RestoreDefaults has nothing to reset.
''' </summary>
Class ViewAnalogFlags
    Inherits DataViewFlags

#Region "Constructor"

    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Nothing to reset; both notify flags are ignored.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
    End Sub
End Class

''' <summary>
''' Settings for the XYZ graphs: four booleans, each sent to a named property of the native graph
''' code through XYZGraphs_SetProperty and mirrored on a checkable item of MainForm's menu.
''' </summary>
Class ViewXYZFlags
    Inherits DataViewFlags

#Region "Variable properties"

    ''' <summary>
    ''' Private fields, each changed only by the setter named after it; RestoreDefaults sets all
    ''' four to False.
    ''' </summary>
    Dim AutoScale As Boolean
    Dim UniformScale As Boolean
    Dim ResidualsCameras As Boolean
    Dim ShowValues As Boolean

#End Region

#Region "Constructor"

    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Turns all four options off; with bNotifyDLL True this makes four XYZGraphs_SetProperty
    ''' calls, each passing 0, and with bNotifyUI True it unchecks four menu items.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
        SetAutoScale(False, bNotifyDLL, bNotifyUI)
        SetUniformScale(False, bNotifyDLL, bNotifyUI)
        SetResidualsCameras(False, bNotifyDLL, bNotifyUI)
        SetShowValues(False, bNotifyDLL, bNotifyUI)
    End Sub

    ''' <summary>
    ''' IIf evaluates both branches and returns Object; for True it yields 1 and for False 0, the
    ''' same numbers the -CInt form in the other three setters gives.
    ''' </summary>
    Sub SetAutoScale(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        AutoScale = value

        ' The native property is picked by string key, so "AutoScale" must match the name the
        ' graph code recognises; a misspelt key still compiles.
        If notifyDLL Then XYZGraphs_SetProperty("AutoScale", IIf(value, 1, 0))
        If notifyUI Then MainForm.ToolStripMenuItem_XYZ_AutoScale.Checked = value
    End Sub

    Sub SetUniformScale(ByVal value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        UniformScale = value

        If notifyDLL Then XYZGraphs_SetProperty("UniformScale", IIf(value, 1, 0))
        If notifyUI Then MainForm.ToolStripMenuItem_XYZ_UniformScale.Checked = value
    End Sub

    Sub SetResidualsCameras(ByVal value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        ResidualsCameras = value

        ' The key is "ShowResAndCams", not the field name. CInt(True) is -1 in Visual Basic, so
        ' -CInt(value) sends 1 for True and 0 for False.
        If notifyDLL Then XYZGraphs_SetProperty("ShowResAndCams", -CInt(value))
        ' The matching menu item is named ShowResiduals, so field, key and control names all
        ' differ for this one option.
        If notifyUI Then MainForm.ToolStripMenuItem_XYZ_ShowResiduals.Checked = value
    End Sub

    Sub SetShowValues(ByVal value As Boolean, notifyDLL As Boolean, notifyUI As Boolean)
        ShowValues = value

        ' Same 1/0 conversion as above; the key "ShowValues" happens to match the field name.
        If notifyDLL Then XYZGraphs_SetProperty("ShowValues", -CInt(value))
        If notifyUI Then MainForm.ToolStripMenuItem_XYZ_ShowValues.Checked = value
    End Sub


End Class

''' <summary>
''' Keeps no settings of its own; RestoreDefaults has nothing to reset.
''' </summary>
Class ViewPluginFlags
    Inherits DataViewFlags

#Region "Constructor"

    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Nothing to reset; both notify flags are ignored.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)
    End Sub


End Class

''' <summary>
''' Display options for the 3D view. Each setter stores its value, then optionally calls a
''' MainDisplay_ or Kinetics_ routine, and for the UI either sets one check box on frm3DPopup or
''' refreshes the whole Show3DSettings form.
''' </summary>
Class View3DFlags
    Inherits DataViewFlags

#Region "Variable properties"

    ''' <summary>
    ''' Protected, so derived classes can read them; inside this class a field changes only through
    ''' the setter named after it.
    ''' </summary>
    Protected ShowMarkers As Boolean '*** Markers visibility
    Protected ShowLinks As Boolean '*** Links visibility
    Protected ShowMarkerSetNames As Boolean '*** Markersets visibility
    Protected ShowMarkerNumbers As Boolean '*** Marker numbers visibility
    Protected ShowMarkerNames As Boolean '*** Marker names visibility
    Protected ShowTrajectories As Boolean '*** Timeworms visibility
    Protected ShowVirtualMarkers As Boolean '*** Virtual markers visibility
    Protected ShowUnnamed As Boolean '*** Unidentified markers visibility
    Protected ShowSkeleton As Boolean '*** Skeleton visibility
    Protected ShowSkeletonShadow As Boolean '*** Skeleton shadow
    Protected ShowSkin As Boolean '*** Skin visibility
    Protected ShowSkeletonAxes As Boolean '*** Segment axes visibility
    Protected ShowForces As Boolean '*** Forces visibility
    Protected ShowForceplateMoments As Boolean '*** Moments visibility
    Protected ShowForceplateNumbers As Boolean '*** Force numbers visibility
    Protected ShowBackCalcMarkers As Boolean '*** Reconstruction markers visibility
    Protected ShowCameras As Boolean '*** Cameras visibility
    Protected ShowCameraRays As Boolean '*** Camera rays visibility
    Protected ShowCameraFieldOfView As Boolean '*** Field of view visibility
    Protected ShowStudioCameraFieldOfView As Boolean '*** Studio Camera Field of view visibility
    Protected ShowFloor As Boolean '*** Floor visibility
    Protected ShowVolume As Boolean '*** Volume visibility
    Protected KeepCentered As Boolean '*** Keep the subject centered?
    Protected Mirrored As Boolean '*** Screen is mirrored?
    Protected AutoRotate As Boolean '*** Autorotation enabled?
    Protected RelativeViewing As Boolean '*** Use relative coordinates?
    Protected ShowSegCOMLinearVel As Boolean '*** Enable/Disable COM linear velocity
    Protected ShowSegCOMLinearAcc As Boolean '*** Enable/Disable COM linear acceleration
    Protected ShowSegCOMAngularVel As Boolean '*** Enable/Disable COM angular velocity
    Protected ShowSegCOMAngularAcc As Boolean '*** Enable/Disable COM angular acceleration
    Protected ShowSegCOMGravityVector As Boolean
    Protected ShowJointForces As Boolean '*** Enable/Disable joint forces
    Protected ShowJointMoments As Boolean '*** Enable/Disable joint moments
    Protected ShowGlobalCOM As Boolean '*** Enable/Disable global COM
    ''' <summary>
    ''' Frame counts before and after the current frame; they travel to the native side together as
    ''' one pair, so each of their setters reads the other field.
    ''' </summary>
    Protected TimeWormFramesBefore As Int32
    Protected TimeWormFramesAfter As Int32
    Protected CameraDepthOfField As Int32 '*** Camera depth of field in millimeters
    Protected StudioCameraDepthOfField As Int32 '*** Studio Camera depth of field in millimeters
    ''' <summary>
    ''' Default 1.00 from RestoreDefaults; forwarded as is to MainDisplay_SetForceFactor.
    ''' </summary>
    Protected ForceVectorScale As Single '*** Scale of the force plate vectors
    ''' <summary>
    ''' Default 3 from RestoreDefaults.
    ''' </summary>
    Protected CamCoverageNumReq As Int32 '*** Minimum number of cameras in coverage volume
    Protected DimUnselectedMars As Boolean '*** Dim markers that are NOT selected
    Protected ShowMotionTrails As Boolean
    Protected MarkerMotionTrails As Boolean '*** Enable/Disable marker motion trails
    ''' <summary>
    ''' Trail intervals default to 2 for markers, 20 for links, 20 for segments and 1 for forces;
    ''' each is forwarded unchanged to its MainDisplay_SetButterfly...Interval call, with no range
    ''' check in this class.
    ''' </summary>
    Protected MarkerMotionTrailsInterval As Int32
    Protected LinkMotionTrails As Boolean '*** Enable/disable link motion trails
    Protected LinkMotionTrailsInterval As Int32
    Protected SegmentMotionTrails As Boolean '*** Enable/Disable segment motion trails
    Protected SegmentMotionTrailsInterval As Int32
    Protected ForceMotionTrails As Boolean '*** Enable/Disable force motion trails
    Protected ForceMotionTrailsInterval As Int32
    Protected ShowLatency As Boolean '*** Enable/Disable latency display
    Protected ShowRigidObjectsInSkins As Boolean '*** Enable/Disable rigid objects in skin
    Protected ShowScene As Boolean '*** Enable/Disable scene
    Protected ShowSubregions As Boolean '*** Enable/Disable subregions

#End Region

#Region "Constructor"

    Sub New()
        MyBase.New(False)
    End Sub

#End Region

    ''' <summary>
    ''' Resets every setter-backed option to a fixed default in one sequence. Order matters for the
    ''' time-worm pair: with bNotifyDLL True, SetTimeWormFramesBefore(120) first sends (120, old
    ''' after value), then SetTimeWormFramesAfter(0) sends (120, 0), so the native side ends at
    ''' (120, 0) after one transient pair. With both flags False only the fields change.
    ''' </summary>
    Public Overrides Sub RestoreDefaults(bNotifyDLL As Boolean, bNotifyUI As Boolean)

        ' Defaults on: markers, links, trajectories, unnamed markers, skeleton, skin, forces,
        ' moments, cameras and floor; every other visibility and view option down to SetAutoRotate
        ' starts off.
        SetShowMarkers(True, bNotifyDLL, bNotifyUI)
        SetShowLinks(True, bNotifyDLL, bNotifyUI)
        SetShowMarkerSetNames(False, bNotifyDLL, bNotifyUI)
        SetShowMarkerNumbers(False, bNotifyDLL, bNotifyUI)
        SetShowMarkerNames(False, bNotifyDLL, bNotifyUI)
        SetShowTrajectories(True, bNotifyDLL, bNotifyUI)
        SetShowVirtualMarkers(False, bNotifyDLL, bNotifyUI)
        SetShowUnnamed(True, bNotifyDLL, bNotifyUI)
        SetShowSkeleton(True, bNotifyDLL, bNotifyUI)
        SetShowSkeletonShadow(False, bNotifyDLL, bNotifyUI)
        SetShowSkin(True, bNotifyDLL, bNotifyUI)
        SetShowSkeletonAxes(False, bNotifyDLL, bNotifyUI)
        SetShowForces(True, bNotifyDLL, bNotifyUI)
        SetShowForceplateMoments(True, bNotifyDLL, bNotifyUI)
        SetShowForceplateNumbers(False, bNotifyDLL, bNotifyUI)
        SetShowBackCalcMarkers(False, bNotifyDLL, bNotifyUI)
        SetShowCameras(True, bNotifyDLL, bNotifyUI)
        SetShowCameraRays(False, bNotifyDLL, bNotifyUI)
        SetShowCameraFieldOfView(False, bNotifyDLL, bNotifyUI)
        SetShowStudioCameraFieldOfView(False, bNotifyDLL, bNotifyUI)
        SetShowFloor(True, bNotifyDLL, bNotifyUI)
        SetShowVolume(False, bNotifyDLL, bNotifyUI)
        SetKeepCentered(False, bNotifyDLL, bNotifyUI)
        SetMirrored(False, bNotifyDLL, bNotifyUI)
        SetAutoRotate(False, bNotifyDLL, bNotifyUI)
        ' The kinetics overlays from here to SetShowGlobalCOM all start off; they go to Kinetics_
        ' routines rather than MainDisplay_.
        SetShowSegCOMLinearVel(False, bNotifyDLL, bNotifyUI)
        SetShowSegCOMLinearAcc(False, bNotifyDLL, bNotifyUI)
        SetShowSegCOMAngularVel(False, bNotifyDLL, bNotifyUI)
        SetShowSegCOMAngularAcc(False, bNotifyDLL, bNotifyUI)
        SetShowSegCOMGravityVector(False, bNotifyDLL, bNotifyUI)
        SetShowJointForces(False, bNotifyDLL, bNotifyUI)
        SetShowJointMoments(False, bNotifyDLL, bNotifyUI)
        SetShowGlobalCOM(False, bNotifyDLL, bNotifyUI)
        ' 120 frames before the current frame and none after.
        SetTimeWormFramesBefore(120, bNotifyDLL, bNotifyUI)
        SetTimeWormFramesAfter(0, bNotifyDLL, bNotifyUI)
        SetCameraDepthOfField(4000, bNotifyDLL, bNotifyUI)
        SetStudioCameraDepthOfField(4000, bNotifyDLL, bNotifyUI)
        SetForceVectorScale(1.00, bNotifyDLL, bNotifyUI)
        SetCamCoverageNumReq(3, bNotifyDLL, bNotifyUI)
        ' Motion trails start off overall, while link, segment and force trails default on and
        ' marker trails off, each with its own interval.
        SetShowMotionTrails(False, bNotifyDLL, bNotifyUI)
        SetMarkerMotionTrails(False, bNotifyDLL, bNotifyUI)
        SetMarkerMotionTrailsInterval(2, bNotifyDLL, bNotifyUI)
        SetLinkMotionTrails(True, bNotifyDLL, bNotifyUI)
        SetLinkMotionTrailsInterval(20, bNotifyDLL, bNotifyUI)
        SetSegmentMotionTrails(True, bNotifyDLL, bNotifyUI)
        SetSegmentMotionTrailsInterval(20, bNotifyDLL, bNotifyUI)
        SetForceMotionTrails(True, bNotifyDLL, bNotifyUI)
        SetForceMotionTrailsInterval(1, bNotifyDLL, bNotifyUI)
        ' Latency, rigid objects in skins and the scene start on; subregions start off.
        SetShowLatency(True, bNotifyDLL, bNotifyUI)
        SetShowRigidObjectsInSkins(True, bNotifyDLL, bNotifyUI)
        SetShowScene(True, bNotifyDLL, bNotifyUI)
        SetShowSubregions(False, bNotifyDLL, bNotifyUI)

    End Sub

    ''' <summary>
    ''' Booleans reach the native side as 1 or 0: CInt(True) is -1 in Visual Basic, so -CInt(True)
    ''' is 1 and -CInt(False) is 0. The markers option maps to MainDisplay_ShowIdentifiedData.
    ''' </summary>
    Public Sub SetShowMarkers(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Markers visibility
        ShowMarkers = value

        If notifyDLL Then MainDisplay_ShowIdentifiedData(-CInt(value))
        If notifyUI Then frm3DPopup.CheckMarkers.Checked = value
    End Sub
    Public Sub SetShowLinks(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Links visibility
        ShowLinks = value

        If notifyDLL Then MainDisplay_ShowLinks(-CInt(value))
        If notifyUI Then frm3DPopup.CheckLinks.Checked = value
    End Sub
    Public Sub SetShowMarkerSetNames(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Markersets visibility
        ShowMarkerSetNames = value

        If notifyDLL Then MainDisplay_ShowMarkerSetNames(-CInt(value))
        If notifyUI Then frm3DPopup.CheckMarkerSetNames.Checked = value
    End Sub
    Public Sub SetShowMarkerNumbers(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Marker numbers visibility
        ShowMarkerNumbers = value

        If notifyDLL Then MainDisplay_ShowMarkerNumbers(-CInt(value))
        If notifyUI Then frm3DPopup.CheckMarkerNumbers.Checked = value
    End Sub
    Public Sub SetShowMarkerNames(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Marker names visibility
        ShowMarkerNames = value

        If notifyDLL Then MainDisplay_ShowMarkerNames(-CInt(value))
        If notifyUI Then frm3DPopup.CheckMarkerNames.Checked = value
    End Sub
    ''' <summary>
    ''' Trajectories map to MainDisplay_ShowTimeWorms.
    ''' </summary>
    Public Sub SetShowTrajectories(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Timeworms visibility
        ShowTrajectories = value

        If notifyDLL Then MainDisplay_ShowTimeWorms(-CInt(value))
        If notifyUI Then frm3DPopup.CheckTrajectories.Checked = value
    End Sub
    Public Sub SetShowVirtualMarkers(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Virtual markers visibility
        ShowVirtualMarkers = value

        If notifyDLL Then MainDisplay_ShowVirtualMarkers(-CInt(value))
        If notifyUI Then frm3DPopup.CheckVirtualMarkers.Checked = value
    End Sub
    ''' <summary>
    ''' Unnamed markers map to MainDisplay_ShowUnidentifiedData, the counterpart of the
    ''' identified-data call used for markers.
    ''' </summary>
    Public Sub SetShowUnnamed(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Unidentified markers visibility
        ShowUnnamed = value

        If notifyDLL Then MainDisplay_ShowUnidentifiedData(-CInt(value))
        If notifyUI Then frm3DPopup.CheckUnnamedMarkers.Checked = value
    End Sub
    ''' <summary>
    ''' The skeleton option maps to MainDisplay_ShowHtrData.
    ''' </summary>
    Public Sub SetShowSkeleton(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Skeleton visibility
        ShowSkeleton = value

        If notifyDLL Then MainDisplay_ShowHtrData(-CInt(value))
        If notifyUI Then frm3DPopup.CheckSkeleton.Checked = value
    End Sub
    ''' <summary>
    ''' No UI control is updated here, so notifyUI has no effect; only the field and, when notifyDLL
    ''' is True, the native display change.
    ''' </summary>
    Public Sub SetShowSkeletonShadow(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Skeleton shadow
        ShowSkeletonShadow = value

        If notifyDLL Then MainDisplay_ShowSkeletonShadow(-CInt(value))
    End Sub
    Public Sub SetShowSkin(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Skin visibility
        ShowSkin = value

        If notifyDLL Then MainDisplay_ShowSkin(-CInt(value))
        If notifyUI Then frm3DPopup.CheckSkin.Checked = value
    End Sub
    Public Sub SetShowSkeletonAxes(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Segment axes visibility
        ShowSkeletonAxes = value

        If notifyDLL Then MainDisplay_ShowSkeletonAxes(-CInt(value))
        If notifyUI Then frm3DPopup.CheckSkeletonAxes.Checked = value
    End Sub
    Public Sub SetShowForces(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Forces visibility
        ShowForces = value

        If notifyDLL Then MainDisplay_ShowForces(-CInt(value))
        If notifyUI Then frm3DPopup.CheckForces.Checked = value
    End Sub
    Public Sub SetShowForceplateMoments(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Moments visibility
        ShowForceplateMoments = value

        If notifyDLL Then MainDisplay_ShowForceplateMoments(-CInt(value))
        If notifyUI Then frm3DPopup.CheckForceplateMoments.Checked = value
    End Sub
    Public Sub SetShowForceplateNumbers(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Force numbers visibility
        ShowForceplateNumbers = value

        If notifyDLL Then MainDisplay_ShowForceplateNumbers(-CInt(value))
        If notifyUI Then frm3DPopup.CheckForceplateNumbers.Checked = value
    End Sub
    ''' <summary>
    ''' Reconstruction markers map to MainDisplay_ShowBackCalculatedTracks.
    ''' </summary>
    Public Sub SetShowBackCalcMarkers(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Reconstruction markers visibility
        ShowBackCalcMarkers = value

        If notifyDLL Then MainDisplay_ShowBackCalculatedTracks(-CInt(value))
        If notifyUI Then frm3DPopup.CheckBackCalcMarkers.Checked = value
    End Sub
    ''' <summary>
    ''' The camera options map to MainDisplay_SetDrawing... calls rather than Show... calls.
    ''' </summary>
    Public Sub SetShowCameras(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Cameras visibility
        ShowCameras = value

        If notifyDLL Then MainDisplay_SetDrawingCameras(-CInt(value))
        If notifyUI Then frm3DPopup.CheckCameras.Checked = value
    End Sub
    Public Sub SetShowCameraRays(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Camera rays visibility
        ShowCameraRays = value

        If notifyDLL Then MainDisplay_SetDrawingCameraRays(-CInt(value))
        If notifyUI Then frm3DPopup.CheckCameraRays.Checked = value
    End Sub

    Public Sub SetShowCameraFieldOfView(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Field of view visibility
        ShowCameraFieldOfView = value

        If notifyDLL Then MainDisplay_SetDrawingFieldOfView(-CInt(value))
        If notifyUI Then frm3DPopup.CheckCameraFieldOfView.Checked = value
    End Sub
    ''' <summary>
    ''' notifyDLL is declared ByRef, unlike the other setters, but the body only reads it, so the
    ''' caller's variable (bNotifyDLL in RestoreDefaults) keeps its value.
    ''' </summary>
    Public Sub SetShowStudioCameraFieldOfView(ByVal value As Boolean, ByRef notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Studio Camera Field of view visibility
        ShowStudioCameraFieldOfView = value

        If notifyDLL Then MainDisplay_SetStudioCamDrawingFieldOfView(-CInt(value))
        If notifyUI Then frm3DPopup.CheckStudioCameraFieldOfView.Checked = value
    End Sub

    Public Sub SetShowFloor(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Floor visibility
        ShowFloor = value

        If notifyDLL Then MainDisplay_SetDrawingFloor(-CInt(value))
        If notifyUI Then frm3DPopup.CheckFloor.Checked = value
    End Sub
    Public Sub SetShowVolume(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Volume visibility
        ShowVolume = value

        If notifyDLL Then MainDisplay_SetDrawingCaptureVolume(-CInt(value))
        If notifyUI Then frm3DPopup.CheckVolume.Checked = value
    End Sub
    Public Sub SetKeepCentered(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Keep the subject centered?
        KeepCentered = value

        If notifyDLL Then MainDisplay_KeepCentered(-CInt(value))
        If notifyUI Then frm3DPopup.CheckKeepCentered.Checked = value
    End Sub
    Public Sub SetMirrored(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Screen is mirrored?
        Mirrored = value

        If notifyDLL Then MainDisplay_SetMirroredDisplay(-CInt(value))
        If notifyUI Then frm3DPopup.CheckMirrored.Checked = value
    End Sub
    Public Sub SetAutoRotate(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Autorotation enabled?
        AutoRotate = value

        If notifyDLL Then MainDisplay_AutoRotate(-CInt(value))
        If notifyUI Then frm3DPopup.CheckAutoRotate.Checked = value
    End Sub
    ''' <summary>
    ''' The segment centre-of-mass vectors go to Kinetics_ routines, each getting 1 or 0 like the
    ''' display switches.
    ''' </summary>
    Public Sub SetShowSegCOMLinearVel(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ShowSegCOMLinearVel = value
        If notifyDLL Then Kinetics_ShowSegCOMLinearVel(-CInt(value))
        If notifyUI Then frm3DPopup.CheckLinearVel.Checked = value
    End Sub

    Public Sub SetShowSegCOMLinearAcc(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ShowSegCOMLinearAcc = value
        If notifyDLL Then Kinetics_ShowSegCOMLinearAcc(-CInt(value))
        If notifyUI Then frm3DPopup.CheckLinearAcc.Checked = value
    End Sub
    Public Sub SetShowSegCOMAngularVel(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ShowSegCOMAngularVel = value
        If notifyDLL Then Kinetics_ShowSegCOMAngularVel(-CInt(value))
        If notifyUI Then frm3DPopup.CheckAngularVel.Checked = value
    End Sub
    Public Sub SetShowSegCOMAngularAcc(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ShowSegCOMAngularAcc = value
        If notifyDLL Then Kinetics_ShowSegCOMAngularAcc(-CInt(value))
        If notifyUI Then frm3DPopup.CheckAngularAcc.Checked = value
    End Sub

    ''' <summary>
    ''' The field name says GravityVector, the native routine is Kinetics_ShowSegCOMGravityVec.
    ''' </summary>
    Public Sub SetShowSegCOMGravityVector(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ShowSegCOMGravityVector = value
        If notifyDLL Then Kinetics_ShowSegCOMGravityVec(-CInt(value))
        If notifyUI Then frm3DPopup.CheckGravityVector.Checked = value
    End Sub

    Public Sub SetShowJointForces(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable joint forces
        ShowJointForces = value
        If notifyDLL Then Kinetics_ShowJointForces(-CInt(value))
        If notifyUI Then frm3DPopup.CheckJointForces.Checked = value
    End Sub
    Public Sub SetShowJointMoments(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable joint moments
        ShowJointMoments = value
        If notifyDLL Then Kinetics_ShowJointMoments(-CInt(value))
        If notifyUI Then frm3DPopup.CheckJointMoments.Checked = value
    End Sub
    Public Sub SetShowGlobalCOM(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable global COM
        ShowGlobalCOM = value
        If notifyDLL Then Kinetics_ShowGlobalCOM(-CInt(value))
        If notifyUI Then frm3DPopup.CheckGlobalCOM.Checked = value
    End Sub
    ''' <summary>
    ''' Sends both counts at once: the new 'before' value with the currently stored 'after' value.
    ''' Example: with 'after' stored as 0, SetTimeWormFramesBefore(60, True, False) calls
    ''' MainDisplay_SetTimeWormFeathering(60, 0).
    ''' </summary>
    Public Sub SetTimeWormFramesBefore(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        TimeWormFramesBefore = value
        If notifyDLL Then MainDisplay_SetTimeWormFeathering(value, TimeWormFramesAfter)
        ' Refreshes the whole Show3DSettings form rather than one control, as the numeric setters
        ' and the per-kind trail setters do.
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Mirror of the 'before' setter: with 'before' stored as 120, SetTimeWormFramesAfter(10, True,
    ''' False) sends (120, 10). The field is stored first, so a later 'before' call pairs with this
    ''' new value.
    ''' </summary>
    Public Sub SetTimeWormFramesAfter(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        TimeWormFramesAfter = value
        If notifyDLL Then MainDisplay_SetTimeWormFeathering(TimeWormFramesBefore, value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Forwarded unchanged; the existing comment gives millimetres as the unit, and RestoreDefaults
    ''' uses 4000.
    ''' </summary>
    Public Sub SetCameraDepthOfField(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Camera depth of field in millimeters
        CameraDepthOfField = value
        If notifyDLL Then MainDisplay_SetDrawingFieldOfViewDepth(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetStudioCameraDepthOfField(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Studio Camera depth of field in millimeters
        StudioCameraDepthOfField = value
        If notifyDLL Then MainDisplay_SetStudioCamDrawingFieldOfViewDepth(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Forwarded as is, with no scaling or validation; 0 or a negative value reaches
    ''' MainDisplay_SetForceFactor unchanged.
    ''' </summary>
    Public Sub SetForceVectorScale(ByVal value As Single, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Scale of the force plate vectors
        ForceVectorScale = value
        If notifyDLL Then MainDisplay_SetForceFactor(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Forwarded unchanged to MainDisplay_ShowCameraCoverageMinCameras; no lower or upper bound is
    ''' applied here.
    ''' </summary>
    Public Sub SetCamCoverageNumReq(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Minimum number of cameras in coverage volume
        CamCoverageNumReq = value
        If notifyDLL Then MainDisplay_ShowCameraCoverageMinCameras(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Maps to MainDisplay_SetButterflyEnabled and, unlike the per-kind trail setters below,
    ''' updates the popup's CheckButterflying box instead of refreshing Show3DSettings.
    ''' </summary>
    Public Sub SetShowMotionTrails(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ShowMotionTrails = value
        If notifyDLL Then MainDisplay_SetButterflyEnabled(-CInt(value))
        If notifyUI Then frm3DPopup.CheckButterflying.Checked = value
    End Sub
    ''' <summary>
    ''' Each trail kind has an on/off setter and a separate interval setter, both forwarded to their
    ''' own MainDisplay_SetButterfly... calls.
    ''' </summary>
    Public Sub SetMarkerMotionTrails(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable marker motion trails
        MarkerMotionTrails = value
        If notifyDLL Then MainDisplay_SetButterflyMarkers(-CInt(value))
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Interval value goes straight to the native call; RestoreDefaults uses 2.
    ''' </summary>
    Public Sub SetMarkerMotionTrailsInterval(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        MarkerMotionTrailsInterval = value
        If notifyDLL Then MainDisplay_SetButterflyMarkersInterval(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetLinkMotionTrails(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/disable link motion trails
        LinkMotionTrails = value
        If notifyDLL Then MainDisplay_SetButterflyLinks(-CInt(value))
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetLinkMotionTrailsInterval(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        LinkMotionTrailsInterval = value
        If notifyDLL Then MainDisplay_SetButterflyLinksInterval(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetSegmentMotionTrails(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable segment motion trails
        SegmentMotionTrails = value
        If notifyDLL Then MainDisplay_SetButterflySegments(-CInt(value))
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetSegmentMotionTrailsInterval(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        SegmentMotionTrailsInterval = value
        If notifyDLL Then MainDisplay_SetButterflySegmentsInterval(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetForceMotionTrails(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable force motion trails
        ForceMotionTrails = value
        If notifyDLL Then MainDisplay_SetButterflyForces(-CInt(value))
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetForceMotionTrailsInterval(ByVal value As Int32, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        ForceMotionTrailsInterval = value
        If notifyDLL Then MainDisplay_SetButterflyForcesInterval(value)
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub


    ''' <summary>
    ''' Latency and rigid-object options refresh Show3DSettings; the scene and subregion options
    ''' below go back to popup check boxes.
    ''' </summary>
    Public Sub SetShowLatency(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable latency display
        ShowLatency = value
        If notifyDLL Then MainDisplay_ShowLatency(-CInt(value))
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    Public Sub SetShowRigidObjectsInSkins(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable rigid objects in skin
        ShowRigidObjectsInSkins = value
        If notifyDLL Then MainDisplay_ShowRigidObjectsInSkins(-CInt(value))
        If notifyUI Then Show3DSettings.RefreshMe()
    End Sub
    ''' <summary>
    ''' Sent to the native side as 1 or 0 through MainDisplay_ShowScene, and mirrored on the popup's
    ''' CheckScene box.
    ''' </summary>
    Public Sub SetShowScene(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable scenes
        ShowScene = value
        If notifyDLL Then MainDisplay_ShowScene(-CInt(value))
        If notifyUI Then frm3DPopup.CheckScene.Checked = value
    End Sub
    ''' <summary>
    ''' Default off from RestoreDefaults; mirrored on the popup's CheckSubregions box.
    ''' </summary>
    Public Sub SetShowSubregions(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean) '*** Enable/Disable subregions
        ShowSubregions = value
        If notifyDLL Then MainDisplay_ShowSubregions(-CInt(value))
        If notifyUI Then frm3DPopup.CheckSubregions.Checked = value
    End Sub


End Class
