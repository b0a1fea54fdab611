Namespace My.Resources

    'The strings and images the program shows. Resources.resx holds their values.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("coRTex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _64x64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_64x64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _New() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_New", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AddFile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArrowLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ArrowLeft", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ArrowRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ArrowRight", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ball_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ball_green", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ball_grey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ball_grey", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ball_orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ball_orange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ball_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ball_red", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalculateVirtualMarkers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CalculateVirtualMarkers", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalFloor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CalFloor", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalFloor2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CalFloor2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalFrame_Ned() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CalFrame_Ned", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calibration_X_UP_from_origin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calibration_X_UP_from_origin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calibration_Y_UP_from_origin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calibration_Y_UP_from_origin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calibration_Z_UP_from_origin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calibration_Z_UP_from_origin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalWand_Diagonal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CalWand_Diagonal", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CamTrakAlignment_Bad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CamTrakAlignment_Bad", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CamTrakAlignment_Good() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CamTrakAlignment_Good", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CheckMark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckMark", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CheckMark2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckMark2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Copy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CreateTemplate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CreateTemplate", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cut", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CutOutside() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CutOutside", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CycleOrange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CycleOrange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeleteFile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteU_n() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeleteU_n", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Exchange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Exchange", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GB_thumbin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GB_thumbin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property globe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("globe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property globe16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("globe16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GS_fist() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GS_fist", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GS_homing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GS_homing", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GS_thumbdown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GS_thumbdown", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GS_thumbtoindex() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GS_thumbtoindex", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GS_wristdown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GS_wristdown", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GS_wristup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GS_wristup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GT_thumbout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GT_thumbout", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help_big", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HideMarkers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HideMarkers", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Insight7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Insight7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InsightFocusingRemote() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("InsightFocusingRemote", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property JoinCubic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JoinCubic", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property JoinLinear() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JoinLinear", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property JoinVirtual() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("JoinVirtual", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MakeUnnamed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MakeUnnamed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MarkerID() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MarkerID", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property New64x64() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("New64x64", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property NOTEBOOK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NOTEBOOK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("open", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property openHS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("openHS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Options() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Options", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Paste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Paste", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pause_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pause_Image", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PlainFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PlainFile", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PlayForward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PlayForward", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plus_10x10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("plus_10x10", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plus_10x10_white() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("plus_10x10_white", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QuickID() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QuickID", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RBJoin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RBJoin", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RecordNormalRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RecordNormalRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rectify() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rectify", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RectifyUnnamed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RectifyUnnamed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RefreshDoc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RefreshDoc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RigidBodyRectify() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RigidBodyRectify", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Run_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Run_Image", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_floppy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save_floppy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property saveas_floppy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("saveas_floppy", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SB_Layout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SB_Layout", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SB_MoveDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SB_MoveDown", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SB_MoveUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SB_MoveUp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SB_New() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SB_New", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SB_Remove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SB_Remove", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Search", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectFrameBackward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectFrameBackward", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectFrameCurrent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectFrameCurrent", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectFrameForward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectFrameForward", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectFrameNone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectFrameNone", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectFrameVisibleFrames() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectFrameVisibleFrames", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Smooth() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Smooth", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Spectacles() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spectacles", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Splash", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property star() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("star", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property star16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("star16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StopNormalRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StopNormalRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property str2DCameraView() As String
            Get
                Return ResourceManager.GetString("str2DCameraView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str3DPerspView() As String
            Get
                Return ResourceManager.GetString("str3DPerspView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAboutCortex() As String
            Get
                Return ResourceManager.GetString("strAboutCortex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strACaptureIsAlreadyLoaded() As String
            Get
                Return ResourceManager.GetString("strACaptureIsAlreadyLoaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAccelerationAbbr() As String
            Get
                Return ResourceManager.GetString("strAccelerationAbbr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAddFiles() As String
            Get
                Return ResourceManager.GetString("strAddFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAdditionalCaptureFiles() As String
            Get
                Return ResourceManager.GetString("strAdditionalCaptureFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAddTracksFilesToBatchList() As String
            Get
                Return ResourceManager.GetString("strAddTracksFilesToBatchList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAddTracksFilesToBatchList1() As String
            Get
                Return ResourceManager.GetString("strAddTracksFilesToBatchList1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAll() As String
            Get
                Return ResourceManager.GetString("strAll", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAMarkerSetnamemustbeentered() As String
            Get
                Return ResourceManager.GetString("strAMarkerSetnamemustbeentered", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAMarkerSetwiththisnameisalreadyloaded() As String
            Get
                Return ResourceManager.GetString("strAMarkerSetwiththisnameisalreadyloaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmountTheLinkIsAllowedToStretch() As String
            Get
                Return ResourceManager.GetString("strAmountTheLinkIsAllowedToStretch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAnalogGraphs() As String
            Get
                Return ResourceManager.GetString("strAnalogGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAnalogTab() As String
            Get
                Return ResourceManager.GetString("strAnalogTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAnalysisGraphs() As String
            Get
                Return ResourceManager.GetString("strAnalysisGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAndwillautomaticallybereloaded() As String
            Get
                Return ResourceManager.GetString("strAndwillautomaticallybereloaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strApplyToTracks() As String
            Get
                Return ResourceManager.GetString("strApplyToTracks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAs() As String
            Get
                Return ResourceManager.GetString("strAs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAsdotdotdot() As String
            Get
                Return ResourceManager.GetString("strAsdotdotdot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAsegmentofthisnamealreadyexists() As String
            Get
                Return ResourceManager.GetString("strAsegmentofthisnamealreadyexists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAssistantPanelTab() As String
            Get
                Return ResourceManager.GetString("strAssistantPanelTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAsyncDataGraphs() As String
            Get
                Return ResourceManager.GetString("strAsyncDataGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAttachments() As String
            Get
                Return ResourceManager.GetString("strAttachments", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAudioSource() As String
            Get
                Return ResourceManager.GetString("strAudioSource", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAutoDiscoverAllEvents() As String
            Get
                Return ResourceManager.GetString("strAutoDiscoverAllEvents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAutoFitUsingGlobal() As String
            Get
                Return ResourceManager.GetString("strAutoFitUsingGlobal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAutoFocusCompleted() As String
            Get
                Return ResourceManager.GetString("strAutoFocusCompleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAutoRotate() As String
            Get
                Return ResourceManager.GetString("strAutoRotate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAutoZeroForcePlates() As String
            Get
                Return ResourceManager.GetString("strAutoZeroForcePlates", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAzimuth() As String
            Get
                Return ResourceManager.GetString("strAzimuth", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strBasePositionOptions() As String
            Get
                Return ResourceManager.GetString("strBasePositionOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strBatchImporter() As String
            Get
                Return ResourceManager.GetString("strBatchImporter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strBecauseTheCalculationIsDiverging() As String
            Get
                Return ResourceManager.GetString("strBecauseTheCalculationIsDiverging", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strBioFeedTrakControl() As String
            Get
                Return ResourceManager.GetString("strBioFeedTrakControl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strBuiltOn() As String
            Get
                Return ResourceManager.GetString("strBuiltOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCalcium() As String
            Get
                Return ResourceManager.GetString("strCalcium", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCalciumModelPose() As String
            Get
                Return ResourceManager.GetString("strCalciumModelPose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strcalibration() As String
            Get
                Return ResourceManager.GetString("strcalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCalibrationCompleted() As String
            Get
                Return ResourceManager.GetString("strCalibrationCompleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCalWandProcessing() As String
            Get
                Return ResourceManager.GetString("strCalWandProcessing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCalWizCleanExceptionRefreshMe() As String
            Get
                Return ResourceManager.GetString("strCalWizCleanExceptionRefreshMe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCamera() As String
            Get
                Return ResourceManager.GetString("strCamera", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCameraAiming() As String
            Get
                Return ResourceManager.GetString("strCameraAiming", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCameraSettings() As String
            Get
                Return ResourceManager.GetString("strCameraSettings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCamerasTab() As String
            Get
                Return ResourceManager.GetString("strCamerasTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCamTrakCalibration() As String
            Get
                Return ResourceManager.GetString("strCamTrakCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCamTrakTab() As String
            Get
                Return ResourceManager.GetString("strCamTrakTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCanBeMissingDuringAutoID() As String
            Get
                Return ResourceManager.GetString("strCanBeMissingDuringAutoID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCancel() As String
            Get
                Return ResourceManager.GetString("strCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCancelCalibration() As String
            Get
                Return ResourceManager.GetString("strCancelCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCancelRunningScript() As String
            Get
                Return ResourceManager.GetString("strCancelRunningScript", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCaptureToGenerate() As String
            Get
                Return ResourceManager.GetString("strCaptureToGenerate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCentroidsWereDetected() As String
            Get
                Return ResourceManager.GetString("strCentroidsWereDetected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strChangeSceneOrientation() As String
            Get
                Return ResourceManager.GetString("strChangeSceneOrientation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strChangeSceneOrigin() As String
            Get
                Return ResourceManager.GetString("strChangeSceneOrigin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCheckThatTheVolumeIsClean() As String
            Get
                Return ResourceManager.GetString("strCheckThatTheVolumeIsClean", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strClearBatchList() As String
            Get
                Return ResourceManager.GetString("strClearBatchList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strClearOutput() As String
            Get
                Return ResourceManager.GetString("strClearOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strClickAllNone() As String
            Get
                Return ResourceManager.GetString("strClickAllNone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strColor() As String
            Get
                Return ResourceManager.GetString("strColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strColorVideo() As String
            Get
                Return ResourceManager.GetString("strColorVideo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCompatibilityScalingDisabled() As String
            Get
                Return ResourceManager.GetString("strCompatibilityScalingDisabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCompatibilityScalingEnabled() As String
            Get
                Return ResourceManager.GetString("strCompatibilityScalingEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strComposer() As String
            Get
                Return ResourceManager.GetString("strComposer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strComposerTab() As String
            Get
                Return ResourceManager.GetString("strComposerTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strConfirmSystemChange() As String
            Get
                Return ResourceManager.GetString("strConfirmSystemChange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strConnectToCameras() As String
            Get
                Return ResourceManager.GetString("strConnectToCameras", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strConvertHTRFile() As String
            Get
                Return ResourceManager.GetString("strConvertHTRFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCopyPerProject() As String
            Get
                Return ResourceManager.GetString("strCopyPerProject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCopySkyScriptsFromUserFiles() As String
            Get
                Return ResourceManager.GetString("strCopySkyScriptsFromUserFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCortex() As String
            Get
                Return ResourceManager.GetString("strCortex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCount() As String
            Get
                Return ResourceManager.GetString("strCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCreateSIMMCalciumSkeleton() As String
            Get
                Return ResourceManager.GetString("strCreateSIMMCalciumSkeleton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCreateSkeletonFromSkin() As String
            Get
                Return ResourceManager.GetString("strCreateSkeletonFromSkin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCurrentDirectory() As String
            Get
                Return ResourceManager.GetString("strCurrentDirectory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCurrentFrame() As String
            Get
                Return ResourceManager.GetString("strCurrentFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCurrentFramesMarkerLocation() As String
            Get
                Return ResourceManager.GetString("strCurrentFramesMarkerLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCurrentProfile() As String
            Get
                Return ResourceManager.GetString("strCurrentProfile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCustomHotKeysAndTips() As String
            Get
                Return ResourceManager.GetString("strCustomHotKeysAndTips", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strcustomsettingsmode() As String
            Get
                Return ResourceManager.GetString("strcustomsettingsmode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCybergloves() As String
            Get
                Return ResourceManager.GetString("strCybergloves", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCyberglovesexcludedfrompackageFilecgvnotfound() As String
            Get
                Return ResourceManager.GetString("strCyberglovesexcludedfrompackageFilecgvnotfound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDeleteArtificialData() As String
            Get
                Return ResourceManager.GetString("strDeleteArtificialData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDeleteOutsideVolume() As String
            Get
                Return ResourceManager.GetString("strDeleteOutsideVolume", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDeleteShortSnippets() As String
            Get
                Return ResourceManager.GetString("strDeleteShortSnippets", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDescription() As String
            Get
                Return ResourceManager.GetString("strDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDetails() As String
            Get
                Return ResourceManager.GetString("strDetails", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDevicesTab() As String
            Get
                Return ResourceManager.GetString("strDevicesTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDisabled() As String
            Get
                Return ResourceManager.GetString("strDisabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDistanceCalUnits() As String
            Get
                Return ResourceManager.GetString("strDistanceCalUnits", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDocView() As String
            Get
                Return ResourceManager.GetString("strDocView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDoYouWantToSave() As String
            Get
                Return ResourceManager.GetString("strDoYouWantToSave", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDoYouWishToContinueQ() As String
            Get
                Return ResourceManager.GetString("strDoYouWishToContinueQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEditDeviceVideoProperties() As String
            Get
                Return ResourceManager.GetString("strEditDeviceVideoProperties", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strElectricalOrigin() As String
            Get
                Return ResourceManager.GetString("strElectricalOrigin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strElevation() As String
            Get
                Return ResourceManager.GetString("strElevation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEmptyView() As String
            Get
                Return ResourceManager.GetString("strEmptyView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEnabledForLiveMode() As String
            Get
                Return ResourceManager.GetString("strEnabledForLiveMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEnabledForPostProcessing() As String
            Get
                Return ResourceManager.GetString("strEnabledForPostProcessing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEndEvent() As String
            Get
                Return ResourceManager.GetString("strEndEvent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strErrorAddingFrame() As String
            Get
                Return ResourceManager.GetString("strErrorAddingFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strErrorcreatingobjectSeestatuslogformoreinformation() As String
            Get
                Return ResourceManager.GetString("strErrorcreatingobjectSeestatuslogformoreinformation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEstablishTheOrigin() As String
            Get
                Return ResourceManager.GetString("strEstablishTheOrigin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEulerAngleOrder() As String
            Get
                Return ResourceManager.GetString("strEulerAngleOrder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEventsCantBeEditedWhilePlayingBackInPost() As String
            Get
                Return ResourceManager.GetString("strEventsCantBeEditedWhilePlayingBackInPost", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEventScript() As String
            Get
                Return ResourceManager.GetString("strEventScript", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExceptionThrownInFileSelectionCombo() As String
            Get
                Return ResourceManager.GetString("strExceptionThrownInFileSelectionCombo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExcludeFromSlideShow() As String
            Get
                Return ResourceManager.GetString("strExcludeFromSlideShow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strexists() As String
            Get
                Return ResourceManager.GetString("strexists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportAsyncDeviceData() As String
            Get
                Return ResourceManager.GetString("strExportAsyncDeviceData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportBasePositionOnly() As String
            Get
                Return ResourceManager.GetString("strExportBasePositionOnly", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportC3DFile() As String
            Get
                Return ResourceManager.GetString("strExportC3DFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportForcesFile() As String
            Get
                Return ResourceManager.GetString("strExportForcesFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportKinetics() As String
            Get
                Return ResourceManager.GetString("strExportKinetics", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportMerged() As String
            Get
                Return ResourceManager.GetString("strExportMerged", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportprj() As String
            Get
                Return ResourceManager.GetString("strExportprj", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportProject() As String
            Get
                Return ResourceManager.GetString("strExportProject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportSIMMMotionFile() As String
            Get
                Return ResourceManager.GetString("strExportSIMMMotionFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportSkeleton() As String
            Get
                Return ResourceManager.GetString("strExportSkeleton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportSkeletonFile() As String
            Get
                Return ResourceManager.GetString("strExportSkeletonFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportSkeletonModel() As String
            Get
                Return ResourceManager.GetString("strExportSkeletonModel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportTrb() As String
            Get
                Return ResourceManager.GetString("strExportTrb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportTrc() As String
            Get
                Return ResourceManager.GetString("strExportTrc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExportTrimmedCapture() As String
            Get
                Return ResourceManager.GetString("strExportTrimmedCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strExtraStretch() As String
            Get
                Return ResourceManager.GetString("strExtraStretch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFailedToAutomaticallyFindCentroids() As String
            Get
                Return ResourceManager.GetString("strFailedToAutomaticallyFindCentroids", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFailToEstablishTheOrigin() As String
            Get
                Return ResourceManager.GetString("strFailToEstablishTheOrigin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFalse() As String
            Get
                Return ResourceManager.GetString("strFalse", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFemale() As String
            Get
                Return ResourceManager.GetString("strFemale", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFile() As String
            Get
                Return ResourceManager.GetString("strFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFileExporting() As String
            Get
                Return ResourceManager.GetString("strFileExporting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFileImporting() As String
            Get
                Return ResourceManager.GetString("strFileImporting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFileMenuItems() As String
            Get
                Return ResourceManager.GetString("strFileMenuItems", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFindTheDeepestSolveQ() As String
            Get
                Return ResourceManager.GetString("strFindTheDeepestSolveQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFineFocusing() As String
            Get
                Return ResourceManager.GetString("strFineFocusing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFineFocusingInstr() As String
            Get
                Return ResourceManager.GetString("strFineFocusingInstr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinish() As String
            Get
                Return ResourceManager.GetString("strFinish", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinishCalibration() As String
            Get
                Return ResourceManager.GetString("strFinishCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFLength() As String
            Get
                Return ResourceManager.GetString("strFLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFloor() As String
            Get
                Return ResourceManager.GetString("strFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFloorCalibration() As String
            Get
                Return ResourceManager.GetString("strFloorCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFocusing() As String
            Get
                Return ResourceManager.GetString("strFocusing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strForceInterlaced() As String
            Get
                Return ResourceManager.GetString("strForceInterlaced", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strForcePlateTools() As String
            Get
                Return ResourceManager.GetString("strForcePlateTools", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strForceThresholdLabel() As String
            Get
                Return ResourceManager.GetString("strForceThresholdLabel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFPS() As String
            Get
                Return ResourceManager.GetString("strFPS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFrames() As String
            Get
                Return ResourceManager.GetString("strFrames", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFriendlyName() As String
            Get
                Return ResourceManager.GetString("strFriendlyName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFromFiles() As String
            Get
                Return ResourceManager.GetString("strFromFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFullyRemoveTheCalibrationQ() As String
            Get
                Return ResourceManager.GetString("strFullyRemoveTheCalibrationQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGapsAbbr() As String
            Get
                Return ResourceManager.GetString("strGapsAbbr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGender() As String
            Get
                Return ResourceManager.GetString("strGender", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGeneral() As String
            Get
                Return ResourceManager.GetString("strGeneral", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGenerateCaptures() As String
            Get
                Return ResourceManager.GetString("strGenerateCaptures", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGLOBALCAPS() As String
            Get
                Return ResourceManager.GetString("strGLOBALCAPS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGlobalMarkerDataAdjust() As String
            Get
                Return ResourceManager.GetString("strGlobalMarkerDataAdjust", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGlobalSkyScripts() As String
            Get
                Return ResourceManager.GetString("strGlobalSkyScripts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHardwareSetup() As String
            Get
                Return ResourceManager.GetString("strHardwareSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHeight() As String
            Get
                Return ResourceManager.GetString("strHeight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHelp() As String
            Get
                Return ResourceManager.GetString("strHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHelpForTheCalibrationWizard() As String
            Get
                Return ResourceManager.GetString("strHelpForTheCalibrationWizard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHTRExportOptions() As String
            Get
                Return ResourceManager.GetString("strHTRExportOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHybridSegmentLength() As String
            Get
                Return ResourceManager.GetString("strHybridSegmentLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHybridZeroPose() As String
            Get
                Return ResourceManager.GetString("strHybridZeroPose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strHz() As String
            Get
                Return ResourceManager.GetString("strHz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIfThisLooksGoodPressOK() As String
            Get
                Return ResourceManager.GetString("strIfThisLooksGoodPressOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strImportANCFile() As String
            Get
                Return ResourceManager.GetString("strImportANCFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strImportC3DFile() As String
            Get
                Return ResourceManager.GetString("strImportC3DFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strImportKineticsFile() As String
            Get
                Return ResourceManager.GetString("strImportKineticsFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strImportMODFile() As String
            Get
                Return ResourceManager.GetString("strImportMODFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIncludeInSlideShow() As String
            Get
                Return ResourceManager.GetString("strIncludeInSlideShow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIndex() As String
            Get
                Return ResourceManager.GetString("strIndex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strInitial() As String
            Get
                Return ResourceManager.GetString("strInitial", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strInParentDirectory() As String
            Get
                Return ResourceManager.GetString("strInParentDirectory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strInsufficientCoverage() As String
            Get
                Return ResourceManager.GetString("strInsufficientCoverage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strInsufficientData() As String
            Get
                Return ResourceManager.GetString("strInsufficientData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIsNotVCorCAP() As String
            Get
                Return ResourceManager.GetString("strIsNotVCorCAP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strIsUnique() As String
            Get
                Return ResourceManager.GetString("strIsUnique", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strJointType() As String
            Get
                Return ResourceManager.GetString("strJointType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strKeepCentered() As String
            Get
                Return ResourceManager.GetString("strKeepCentered", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strKeyModifiers() As String
            Get
                Return ResourceManager.GetString("strKeyModifiers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLabel2() As String
            Get
                Return ResourceManager.GetString("strLabel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLeaningLeft() As String
            Get
                Return ResourceManager.GetString("strLeaningLeft", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLeaningRight() As String
            Get
                Return ResourceManager.GetString("strLeaningRight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLegacyData() As String
            Get
                Return ResourceManager.GetString("strLegacyData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLength() As String
            Get
                Return ResourceManager.GetString("strLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLink() As String
            Get
                Return ResourceManager.GetString("strLink", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLinkFROMThisMarker() As String
            Get
                Return ResourceManager.GetString("strLinkFROMThisMarker", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLinksColor() As String
            Get
                Return ResourceManager.GetString("strLinksColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLinksIndex() As String
            Get
                Return ResourceManager.GetString("strLinksIndex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLinksName() As String
            Get
                Return ResourceManager.GetString("strLinksName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLinkTOThisMarker() As String
            Get
                Return ResourceManager.GetString("strLinkTOThisMarker", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLive() As String
            Get
                Return ResourceManager.GetString("strLive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLiveMode() As String
            Get
                Return ResourceManager.GetString("strLiveMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadAnalogSetup() As String
            Get
                Return ResourceManager.GetString("strLoadAnalogSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadBattingGraphs() As String
            Get
                Return ResourceManager.GetString("strLoadBattingGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadCameraSetup() As String
            Get
                Return ResourceManager.GetString("strLoadCameraSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadCapture() As String
            Get
                Return ResourceManager.GetString("strLoadCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadCaptureFileByFileName() As String
            Get
                Return ResourceManager.GetString("strLoadCaptureFileByFileName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadCaptureFileinLiveMode() As String
            Get
                Return ResourceManager.GetString("strLoadCaptureFileinLiveMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadCaptureLive() As String
            Get
                Return ResourceManager.GetString("strLoadCaptureLive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadEventDefinitions() As String
            Get
                Return ResourceManager.GetString("strLoadEventDefinitions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadEventsFromSetup() As String
            Get
                Return ResourceManager.GetString("strLoadEventsFromSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadGaitGraphs() As String
            Get
                Return ResourceManager.GetString("strLoadGaitGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadGraphsFile() As String
            Get
                Return ResourceManager.GetString("strLoadGraphsFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadMarkersetbyName() As String
            Get
                Return ResourceManager.GetString("strLoadMarkersetbyName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadPitchingGraphs() As String
            Get
                Return ResourceManager.GetString("strLoadPitchingGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadSetup() As String
            Get
                Return ResourceManager.GetString("strLoadSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadSlide() As String
            Get
                Return ResourceManager.GetString("strLoadSlide", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadSystemSetup() As String
            Get
                Return ResourceManager.GetString("strLoadSystemSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadWorkflowFile() As String
            Get
                Return ResourceManager.GetString("strLoadWorkflowFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLoadYourGraphDefinition() As String
            Get
                Return ResourceManager.GetString("strLoadYourGraphDefinition", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLocalSkyScripts() As String
            Get
                Return ResourceManager.GetString("strLocalSkyScripts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLocation() As String
            Get
                Return ResourceManager.GetString("strLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLongAxisBone() As String
            Get
                Return ResourceManager.GetString("strLongAxisBone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLongAxisMarker() As String
            Get
                Return ResourceManager.GetString("strLongAxisMarker", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMakesurethattheCamTrakcamerarigareorientedsuchthatthecameraisfacingtheZdirection() As String
            Get
                Return ResourceManager.GetString("strMakesurethattheCamTrakcamerarigareorientedsuchthatthecameraisfacingtheZdirection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMale() As String
            Get
                Return ResourceManager.GetString("strMale", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strManuallyIdentifyMarkersQ() As String
            Get
                Return ResourceManager.GetString("strManuallyIdentifyMarkersQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarginCalUnits() As String
            Get
                Return ResourceManager.GetString("strMarginCalUnits", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarker() As String
            Get
                Return ResourceManager.GetString("strMarker", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarker1() As String
            Get
                Return ResourceManager.GetString("strMarker1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarker2() As String
            Get
                Return ResourceManager.GetString("strMarker2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerAttachments() As String
            Get
                Return ResourceManager.GetString("strMarkerAttachments", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerColor() As String
            Get
                Return ResourceManager.GetString("strMarkerColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerName() As String
            Get
                Return ResourceManager.GetString("strMarkerName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkers() As String
            Get
                Return ResourceManager.GetString("strMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerSet() As String
            Get
                Return ResourceManager.GetString("strMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerSetControl() As String
            Get
                Return ResourceManager.GetString("strMarkerSetControl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkersetProperties() As String
            Get
                Return ResourceManager.GetString("strMarkersetProperties", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerSets() As String
            Get
                Return ResourceManager.GetString("strMarkerSets", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerSize() As String
            Get
                Return ResourceManager.GetString("strMarkerSize", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMarkerXYZGraphs() As String
            Get
                Return ResourceManager.GetString("strMarkerXYZGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMaxLinkLength() As String
            Get
                Return ResourceManager.GetString("strMaxLinkLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMaxPredictionError() As String
            Get
                Return ResourceManager.GetString("strMaxPredictionError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMaxResidal() As String
            Get
                Return ResourceManager.GetString("strMaxResidal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMaxSpeed() As String
            Get
                Return ResourceManager.GetString("strMaxSpeed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMeasuring() As String
            Get
                Return ResourceManager.GetString("strMeasuring", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMeasuringInstr() As String
            Get
                Return ResourceManager.GetString("strMeasuringInstr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMinLinkLength() As String
            Get
                Return ResourceManager.GetString("strMinLinkLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMinSizeOfSpikes() As String
            Get
                Return ResourceManager.GetString("strMinSizeOfSpikes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMirrored() As String
            Get
                Return ResourceManager.GetString("strMirrored", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMissingMarkerQ() As String
            Get
                Return ResourceManager.GetString("strMissingMarkerQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMissingMarkersQ() As String
            Get
                Return ResourceManager.GetString("strMissingMarkersQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strModel() As String
            Get
                Return ResourceManager.GetString("strModel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strModelPoseOnly() As String
            Get
                Return ResourceManager.GetString("strModelPoseOnly", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strModfyingHotKeys() As String
            Get
                Return ResourceManager.GetString("strModfyingHotKeys", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strModifyHotKeys1() As String
            Get
                Return ResourceManager.GetString("strModifyHotKeys1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strModifyHotKeys2() As String
            Get
                Return ResourceManager.GetString("strModifyHotKeys2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strModifyhotKeys3() As String
            Get
                Return ResourceManager.GetString("strModifyhotKeys3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMouseControls() As String
            Get
                Return ResourceManager.GetString("strMouseControls", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMoveDown() As String
            Get
                Return ResourceManager.GetString("strMoveDown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMoveMarkersettoLocal() As String
            Get
                Return ResourceManager.GetString("strMoveMarkersettoLocal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMoveUp() As String
            Get
                Return ResourceManager.GetString("strMoveUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMySkyScripts() As String
            Get
                Return ResourceManager.GetString("strMySkyScripts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strName() As String
            Get
                Return ResourceManager.GetString("strName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNeedToHaveAtLeastTwoCameras() As String
            Get
                Return ResourceManager.GetString("strNeedToHaveAtLeastTwoCameras", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNew() As String
            Get
                Return ResourceManager.GetString("strNew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewDirectoryName() As String
            Get
                Return ResourceManager.GetString("strNewDirectoryName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewPresentation() As String
            Get
                Return ResourceManager.GetString("strNewPresentation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewScript() As String
            Get
                Return ResourceManager.GetString("strNewScript", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewSession() As String
            Get
                Return ResourceManager.GetString("strNewSession", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewSlide() As String
            Get
                Return ResourceManager.GetString("strNewSlide", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewSubject() As String
            Get
                Return ResourceManager.GetString("strNewSubject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoBasePosition() As String
            Get
                Return ResourceManager.GetString("strNoBasePosition", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoCaptureLoaded() As String
            Get
                Return ResourceManager.GetString("strNoCaptureLoaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoCaptureLoadedForRetracking() As String
            Get
                Return ResourceManager.GetString("strNoCaptureLoadedForRetracking", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoiseFilters() As String
            Get
                Return ResourceManager.GetString("strNoiseFilters", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoMarkerSetSelected() As String
            Get
                Return ResourceManager.GetString("strNoMarkerSetSelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNONECAPS() As String
            Get
                Return ResourceManager.GetString("strNONECAPS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoPoseStored() As String
            Get
                Return ResourceManager.GetString("strNoPoseStored", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoProfileLoaded() As String
            Get
                Return ResourceManager.GetString("strNoProfileLoaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoprojectfileselected() As String
            Get
                Return ResourceManager.GetString("strNoprojectfileselected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoselecteditem() As String
            Get
                Return ResourceManager.GetString("strNoselecteditem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNotes() As String
            Get
                Return ResourceManager.GetString("strNotes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNothingToUndo() As String
            Get
                Return ResourceManager.GetString("strNothingToUndo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNoVCFilesLoaded() As String
            Get
                Return ResourceManager.GetString("strNoVCFilesLoaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOKToOverwriteQ() As String
            Get
                Return ResourceManager.GetString("strOKToOverwriteQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOneTouchAutoRun() As String
            Get
                Return ResourceManager.GetString("strOneTouchAutoRun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpen() As String
            Get
                Return ResourceManager.GetString("strOpen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpenASkyFileAndLoadTheScript() As String
            Get
                Return ResourceManager.GetString("strOpenASkyFileAndLoadTheScript", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpenMarkerSet() As String
            Get
                Return ResourceManager.GetString("strOpenMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpenPresentation() As String
            Get
                Return ResourceManager.GetString("strOpenPresentation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpenProp() As String
            Get
                Return ResourceManager.GetString("strOpenProp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOptional() As String
            Get
                Return ResourceManager.GetString("strOptional", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOptions() As String
            Get
                Return ResourceManager.GetString("strOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOrigin() As String
            Get
                Return ResourceManager.GetString("strOrigin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOriginMarker() As String
            Get
                Return ResourceManager.GetString("strOriginMarker", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOriginMarkerName() As String
            Get
                Return ResourceManager.GetString("strOriginMarkerName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOverwriteExistingFiles() As String
            Get
                Return ResourceManager.GetString("strOverwriteExistingFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPackageCapture() As String
            Get
                Return ResourceManager.GetString("strPackageCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPackageCaptureDialog() As String
            Get
                Return ResourceManager.GetString("strPackageCaptureDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPackageCapturedotdotdot() As String
            Get
                Return ResourceManager.GetString("strPackageCapturedotdotdot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPackaged() As String
            Get
                Return ResourceManager.GetString("strPackaged", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPackagingsupportfiles() As String
            Get
                Return ResourceManager.GetString("strPackagingsupportfiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPackAndGo() As String
            Get
                Return ResourceManager.GetString("strPackAndGo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPanelHelp() As String
            Get
                Return ResourceManager.GetString("strPanelHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPanelHelpFor() As String
            Get
                Return ResourceManager.GetString("strPanelHelpFor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strParentSegment() As String
            Get
                Return ResourceManager.GetString("strParentSegment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strParentSegmentName() As String
            Get
                Return ResourceManager.GetString("strParentSegmentName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPauseWorkflow() As String
            Get
                Return ResourceManager.GetString("strPauseWorkflow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPlaneAxis() As String
            Get
                Return ResourceManager.GetString("strPlaneAxis", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPlaneAxisMarkerName() As String
            Get
                Return ResourceManager.GetString("strPlaneAxisMarkerName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPlaybackSetting() As String
            Get
                Return ResourceManager.GetString("strPlaybackSetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPleaseSelectACalibrationMode() As String
            Get
                Return ResourceManager.GetString("strPleaseSelectACalibrationMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPleaseStopTheWandProcessingFirst() As String
            Get
                Return ResourceManager.GetString("strPleaseStopTheWandProcessingFirst", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPoseIDFailed() As String
            Get
                Return ResourceManager.GetString("strPoseIDFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPoseIDFrame() As String
            Get
                Return ResourceManager.GetString("strPoseIDFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPositionOffset() As String
            Get
                Return ResourceManager.GetString("strPositionOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPost() As String
            Get
                Return ResourceManager.GetString("strPost", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPostProcess() As String
            Get
                Return ResourceManager.GetString("strPostProcess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPostProcessTools() As String
            Get
                Return ResourceManager.GetString("strPostProcessTools", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPreferredFormat() As String
            Get
                Return ResourceManager.GetString("strPreferredFormat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPresGraphs() As String
            Get
                Return ResourceManager.GetString("strPresGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressingNextWillSkip() As String
            Get
                Return ResourceManager.GetString("strPressingNextWillSkip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextIfTheVolumeIsClean() As String
            Get
                Return ResourceManager.GetString("strPressNextIfTheVolumeIsClean", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToBeginProcessingWand() As String
            Get
                Return ResourceManager.GetString("strPressNextToBeginProcessingWand", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCalculateFloor() As String
            Get
                Return ResourceManager.GetString("strPressNextToCalculateFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCalculateTheRefineCalibration() As String
            Get
                Return ResourceManager.GetString("strPressNextToCalculateTheRefineCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCalculateTheSeedCalibration() As String
            Get
                Return ResourceManager.GetString("strPressNextToCalculateTheSeedCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCalculateTheWandCalibration() As String
            Get
                Return ResourceManager.GetString("strPressNextToCalculateTheWandCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCollectAndCalculateFloor() As String
            Get
                Return ResourceManager.GetString("strPressNextToCollectAndCalculateFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCollectAndCalculateTheRefineCalibration() As String
            Get
                Return ResourceManager.GetString("strPressNextToCollectAndCalculateTheRefineCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCollectAndCalculateTheSeed() As String
            Get
                Return ResourceManager.GetString("strPressNextToCollectAndCalculateTheSeed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToCollectAndCalculateTheWandCalibration() As String
            Get
                Return ResourceManager.GetString("strPressNextToCollectAndCalculateTheWandCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressNextToProceedTo() As String
            Get
                Return ResourceManager.GetString("strPressNextToProceedTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPressThePlayArrowToApplyMask() As String
            Get
                Return ResourceManager.GetString("strPressThePlayArrowToApplyMask", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPreview() As String
            Get
                Return ResourceManager.GetString("strPreview", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPrint() As String
            Get
                Return ResourceManager.GetString("strPrint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strProjectFile() As String
            Get
                Return ResourceManager.GetString("strProjectFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strProjectImport() As String
            Get
                Return ResourceManager.GetString("strProjectImport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPropertiesCannotBeSetForThisVideoDevice() As String
            Get
                Return ResourceManager.GetString("strPropertiesCannotBeSetForThisVideoDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strQuickLoader() As String
            Get
                Return ResourceManager.GetString("strQuickLoader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strReferenceAudioSources() As String
            Get
                Return ResourceManager.GetString("strReferenceAudioSources", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strReferenceVideoSources() As String
            Get
                Return ResourceManager.GetString("strReferenceVideoSources", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefine() As String
            Get
                Return ResourceManager.GetString("strRefine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefineCalibration() As String
            Get
                Return ResourceManager.GetString("strRefineCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefineCalibrationCollectingProcessing() As String
            Get
                Return ResourceManager.GetString("strRefineCalibrationCollectingProcessing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefineCalibrationHasBeenApplied() As String
            Get
                Return ResourceManager.GetString("strRefineCalibrationHasBeenApplied", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefinetracks() As String
            Get
                Return ResourceManager.GetString("strRefinetracks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefitCalciumSkeleton() As String
            Get
                Return ResourceManager.GetString("strRefitCalciumSkeleton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefitIDTemplate() As String
            Get
                Return ResourceManager.GetString("strRefitIDTemplate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRefresh() As String
            Get
                Return ResourceManager.GetString("strRefresh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRelativeViewing() As String
            Get
                Return ResourceManager.GetString("strRelativeViewing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strREMOVECAPS() As String
            Get
                Return ResourceManager.GetString("strREMOVECAPS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRemoveFiles() As String
            Get
                Return ResourceManager.GetString("strRemoveFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRemoveMarkerSet() As String
            Get
                Return ResourceManager.GetString("strRemoveMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRemoveSelectedItemFromBatchList() As String
            Get
                Return ResourceManager.GetString("strRemoveSelectedItemFromBatchList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRemoveSelectedItemFromBatchList1() As String
            Get
                Return ResourceManager.GetString("strRemoveSelectedItemFromBatchList1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRemoveSelectedMarkerSet() As String
            Get
                Return ResourceManager.GetString("strRemoveSelectedMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRemoveSlide() As String
            Get
                Return ResourceManager.GetString("strRemoveSlide", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strReplacemarkerSet() As String
            Get
                Return ResourceManager.GetString("strReplacemarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strReplaceSelectedMarkerSet() As String
            Get
                Return ResourceManager.GetString("strReplaceSelectedMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRigidBodies() As String
            Get
                Return ResourceManager.GetString("strRigidBodies", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRoll() As String
            Get
                Return ResourceManager.GetString("strRoll", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRotate() As String
            Get
                Return ResourceManager.GetString("strRotate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRotationAngle() As String
            Get
                Return ResourceManager.GetString("strRotationAngle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRotationAxis() As String
            Get
                Return ResourceManager.GetString("strRotationAxis", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRotationOffset() As String
            Get
                Return ResourceManager.GetString("strRotationOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRun() As String
            Get
                Return ResourceManager.GetString("strRun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRunScript() As String
            Get
                Return ResourceManager.GetString("strRunScript", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRXOffset() As String
            Get
                Return ResourceManager.GetString("strRXOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRYOffset() As String
            Get
                Return ResourceManager.GetString("strRYOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRZOffset() As String
            Get
                Return ResourceManager.GetString("strRZOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSave() As String
            Get
                Return ResourceManager.GetString("strSave", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveAnalogData() As String
            Get
                Return ResourceManager.GetString("strSaveAnalogData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveAnalogDataANBfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveAnalogDataANBfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveAs() As String
            Get
                Return ResourceManager.GetString("strSaveAs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveASCIIDataTRCfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveASCIIDataTRCfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveAudioDataWAVfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveAudioDataWAVfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveBinaryDataTRBfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveBinaryDataTRBfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveCapture() As String
            Get
                Return ResourceManager.GetString("strSaveCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveCaptureAsdotdotdot() As String
            Get
                Return ResourceManager.GetString("strSaveCaptureAsdotdotdot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveCyberGloveDataCGVfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveCyberGloveDataCGVfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveEventDataEVTfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveEventDataEVTfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveGraphData() As String
            Get
                Return ResourceManager.GetString("strSaveGraphData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveGraphDataSelectedRange() As String
            Get
                Return ResourceManager.GetString("strSaveGraphDataSelectedRange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveMarkerSet() As String
            Get
                Return ResourceManager.GetString("strSaveMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSavePresentation() As String
            Get
                Return ResourceManager.GetString("strSavePresentation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSavePresentationAs() As String
            Get
                Return ResourceManager.GetString("strSavePresentationAs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveProp() As String
            Get
                Return ResourceManager.GetString("strSaveProp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveScript() As String
            Get
                Return ResourceManager.GetString("strSaveScript", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveScriptAs() As String
            Get
                Return ResourceManager.GetString("strSaveScriptAs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveSetup() As String
            Get
                Return ResourceManager.GetString("strSaveSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveSkeletonDataGTRfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveSkeletonDataGTRfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveVideoDataAVIfiletype() As String
            Get
                Return ResourceManager.GetString("strSaveVideoDataAVIfiletype", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strScale() As String
            Get
                Return ResourceManager.GetString("strScale", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSearch() As String
            Get
                Return ResourceManager.GetString("strSearch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSeedCalibrationStep() As String
            Get
                Return ResourceManager.GetString("strSeedCalibrationStep", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSegmentIndex() As String
            Get
                Return ResourceManager.GetString("strSegmentIndex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSegmentJointType() As String
            Get
                Return ResourceManager.GetString("strSegmentJointType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSegmentLength() As String
            Get
                Return ResourceManager.GetString("strSegmentLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSegmentName() As String
            Get
                Return ResourceManager.GetString("strSegmentName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectCalibrationVariation() As String
            Get
                Return ResourceManager.GetString("strSelectCalibrationVariation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelected() As String
            Get
                Return ResourceManager.GetString("strSelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSELECTEDCAPS() As String
            Get
                Return ResourceManager.GetString("strSELECTEDCAPS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectedFile() As String
            Get
                Return ResourceManager.GetString("strSelectedFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectedMarkerSet() As String
            Get
                Return ResourceManager.GetString("strSelectedMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectedProjectFile() As String
            Get
                Return ResourceManager.GetString("strSelectedProjectFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectExistingFBXFileToAppendDataTo() As String
            Get
                Return ResourceManager.GetString("strSelectExistingFBXFileToAppendDataTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectMarkerbyIndex() As String
            Get
                Return ResourceManager.GetString("strSelectMarkerbyIndex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectMarkerbyName() As String
            Get
                Return ResourceManager.GetString("strSelectMarkerbyName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectMarkersetbyIndex() As String
            Get
                Return ResourceManager.GetString("strSelectMarkersetbyIndex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectMarkerSetbyName() As String
            Get
                Return ResourceManager.GetString("strSelectMarkerSetbyName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectMarkersetPropertiesTab() As String
            Get
                Return ResourceManager.GetString("strSelectMarkersetPropertiesTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectNewFBXFileToCreate() As String
            Get
                Return ResourceManager.GetString("strSelectNewFBXFileToCreate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectPaneByIndex() As String
            Get
                Return ResourceManager.GetString("strSelectPaneByIndex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectProjectFile() As String
            Get
                Return ResourceManager.GetString("strSelectProjectFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSelectSkeletonDefinitionMODFile() As String
            Get
                Return ResourceManager.GetString("strSelectSkeletonDefinitionMODFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetAnalogFrameRateMultiplier() As String
            Get
                Return ResourceManager.GetString("strSetAnalogFrameRateMultiplier", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetAngularAccelerationEnabled() As String
            Get
                Return ResourceManager.GetString("strSetAngularAccelerationEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetAngularVelocityEnabled() As String
            Get
                Return ResourceManager.GetString("strSetAngularVelocityEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetCameraDepthofField() As String
            Get
                Return ResourceManager.GetString("strSetCameraDepthofField", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetDetectEventsEnabled() As String
            Get
                Return ResourceManager.GetString("strSetDetectEventsEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetDrawingCameraCoverageEnabled() As String
            Get
                Return ResourceManager.GetString("strSetDrawingCameraCoverageEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetDrawingFloorEnabled() As String
            Get
                Return ResourceManager.GetString("strSetDrawingFloorEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetDrawingSceneEnabled() As String
            Get
                Return ResourceManager.GetString("strSetDrawingSceneEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetDrawingVolumeEnabled() As String
            Get
                Return ResourceManager.GetString("strSetDrawingVolumeEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetDurationofCapture() As String
            Get
                Return ResourceManager.GetString("strSetDurationofCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetEventOnCurrentFrame() As String
            Get
                Return ResourceManager.GetString("strSetEventOnCurrentFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetEventOnFrame() As String
            Get
                Return ResourceManager.GetString("strSetEventOnFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetForcePlateMomentsEnabled() As String
            Get
                Return ResourceManager.GetString("strSetForcePlateMomentsEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetForcePlateNumbersEnabled() As String
            Get
                Return ResourceManager.GetString("strSetForcePlateNumbersEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetForcesEnabled() As String
            Get
                Return ResourceManager.GetString("strSetForcesEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetForceVectorScalemmN() As String
            Get
                Return ResourceManager.GetString("strSetForceVectorScalemmN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetFrameRate() As String
            Get
                Return ResourceManager.GetString("strSetFrameRate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetGlobalCOMEnabled() As String
            Get
                Return ResourceManager.GetString("strSetGlobalCOMEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetGravityVectorEnabled() As String
            Get
                Return ResourceManager.GetString("strSetGravityVectorEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetIdentifyingEnabled() As String
            Get
                Return ResourceManager.GetString("strSetIdentifyingEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetJointForcesEnabled() As String
            Get
                Return ResourceManager.GetString("strSetJointForcesEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetJointMomentsEnabled() As String
            Get
                Return ResourceManager.GetString("strSetJointMomentsEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetJoinVirtualEnabled() As String
            Get
                Return ResourceManager.GetString("strSetJoinVirtualEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetLinearAccelerationEnabled() As String
            Get
                Return ResourceManager.GetString("strSetLinearAccelerationEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetLinearVelocityEnabled() As String
            Get
                Return ResourceManager.GetString("strSetLinearVelocityEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetLocation() As String
            Get
                Return ResourceManager.GetString("strSetLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetNameofCapture() As String
            Get
                Return ResourceManager.GetString("strSetNameofCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetPaneLayout() As String
            Get
                Return ResourceManager.GetString("strSetPaneLayout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetSceneFile() As String
            Get
                Return ResourceManager.GetString("strSetSceneFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetSegmentXOffset() As String
            Get
                Return ResourceManager.GetString("strSetSegmentXOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetSegmentYOffset() As String
            Get
                Return ResourceManager.GetString("strSetSegmentYOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetSegmentZOffset() As String
            Get
                Return ResourceManager.GetString("strSetSegmentZOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetShowCameraFieldOfViewEnabled() As String
            Get
                Return ResourceManager.GetString("strSetShowCameraFieldOfViewEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetShowCameraRaysEnabled() As String
            Get
                Return ResourceManager.GetString("strSetShowCameraRaysEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetShowCamerasEnabled() As String
            Get
                Return ResourceManager.GetString("strSetShowCamerasEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetShowStudioCameraEnabled() As String
            Get
                Return ResourceManager.GetString("strSetShowStudioCameraEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetSkeletonCalcEnabled() As String
            Get
                Return ResourceManager.GetString("strSetSkeletonCalcEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetStudioCameraDepthofField() As String
            Get
                Return ResourceManager.GetString("strSetStudioCameraDepthofField", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetTrackingEnabled() As String
            Get
                Return ResourceManager.GetString("strSetTrackingEnabled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSetupToGenerate() As String
            Get
                Return ResourceManager.GetString("strSetupToGenerate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShapehandGloves() As String
            Get
                Return ResourceManager.GetString("strShapehandGloves", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShow3DLinks() As String
            Get
                Return ResourceManager.GetString("strShow3DLinks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShow3DMarkerNumbers() As String
            Get
                Return ResourceManager.GetString("strShow3DMarkerNumbers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShow3DMarkers() As String
            Get
                Return ResourceManager.GetString("strShow3DMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShow3DMarkerSetNames() As String
            Get
                Return ResourceManager.GetString("strShow3DMarkerSetNames", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowAppendSkeletonDataToFBXDialog() As String
            Get
                Return ResourceManager.GetString("strShowAppendSkeletonDataToFBXDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowBackCalculatedMarkers() As String
            Get
                Return ResourceManager.GetString("strShowBackCalculatedMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowC3DExportDialog() As String
            Get
                Return ResourceManager.GetString("strShowC3DExportDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowCameraCoverageMinCameras() As String
            Get
                Return ResourceManager.GetString("strShowCameraCoverageMinCameras", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportANCDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportANCDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportAsyncDeviceDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportAsyncDeviceDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportCRCDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportCRCDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportForcesDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportForcesDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportHTRDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportHTRDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportKINDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportKINDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportOptionsDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportOptionsDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowExportSIMMDialog() As String
            Get
                Return ResourceManager.GetString("strShowExportSIMMDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowForces() As String
            Get
                Return ResourceManager.GetString("strShowForces", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowGlobalSkyScripts() As String
            Get
                Return ResourceManager.GetString("strShowGlobalSkyScripts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowImportANCDialog() As String
            Get
                Return ResourceManager.GetString("strShowImportANCDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowImportC3DDialog() As String
            Get
                Return ResourceManager.GetString("strShowImportC3DDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowImportMODFileDialog() As String
            Get
                Return ResourceManager.GetString("strShowImportMODFileDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowImportSkeletonFromHTRDialog() As String
            Get
                Return ResourceManager.GetString("strShowImportSkeletonFromHTRDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowLoadSetupDialog() As String
            Get
                Return ResourceManager.GetString("strShowLoadSetupDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowLocalSkyScripts() As String
            Get
                Return ResourceManager.GetString("strShowLocalSkyScripts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowMarkerNames() As String
            Get
                Return ResourceManager.GetString("strShowMarkerNames", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowModelPose() As String
            Get
                Return ResourceManager.GetString("strShowModelPose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowMySkyScripts() As String
            Get
                Return ResourceManager.GetString("strShowMySkyScripts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowPackageCaptureDialog() As String
            Get
                Return ResourceManager.GetString("strShowPackageCaptureDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowSaveSetupDialog() As String
            Get
                Return ResourceManager.GetString("strShowSaveSetupDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowSkeleton() As String
            Get
                Return ResourceManager.GetString("strShowSkeleton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowSkeletonAxes() As String
            Get
                Return ResourceManager.GetString("strShowSkeletonAxes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowSkin() As String
            Get
                Return ResourceManager.GetString("strShowSkin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowTrajectory() As String
            Get
                Return ResourceManager.GetString("strShowTrajectory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowUnnamedMarkers() As String
            Get
                Return ResourceManager.GetString("strShowUnnamedMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowUpdateSkeletonFromHTRFileDialog() As String
            Get
                Return ResourceManager.GetString("strShowUpdateSkeletonFromHTRFileDialog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strShowVirtualMarkers() As String
            Get
                Return ResourceManager.GetString("strShowVirtualMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSize() As String
            Get
                Return ResourceManager.GetString("strSize", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkBTools() As String
            Get
                Return ResourceManager.GetString("strSkBTools", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkeletonBuilder() As String
            Get
                Return ResourceManager.GetString("strSkeletonBuilder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkeletonGraphs() As String
            Get
                Return ResourceManager.GetString("strSkeletonGraphs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkipThisStep() As String
            Get
                Return ResourceManager.GetString("strSkipThisStep", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkyFunctions() As String
            Get
                Return ResourceManager.GetString("strSkyFunctions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkyInfo() As String
            Get
                Return ResourceManager.GetString("strSkyInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkyOptions() As String
            Get
                Return ResourceManager.GetString("strSkyOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSkyScriptingInterface() As String
            Get
                Return ResourceManager.GetString("strSkyScriptingInterface", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSmooth() As String
            Get
                Return ResourceManager.GetString("strSmooth", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSnippetLength() As String
            Get
                Return ResourceManager.GetString("strSnippetLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSnippets() As String
            Get
                Return ResourceManager.GetString("strSnippets", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpecialPropertiesOfThisDeviceRequireTurningOffTheVideo() As String
            Get
                Return ResourceManager.GetString("strSpecialPropertiesOfThisDeviceRequireTurningOffTheVideo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpecialPropertiesPart2() As String
            Get
                Return ResourceManager.GetString("strSpecialPropertiesPart2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpecialPropertiesPart3() As String
            Get
                Return ResourceManager.GetString("strSpecialPropertiesPart3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpecialPropertiesPart4() As String
            Get
                Return ResourceManager.GetString("strSpecialPropertiesPart4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpecialPropertiesPart5() As String
            Get
                Return ResourceManager.GetString("strSpecialPropertiesPart5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpecialThanks() As String
            Get
                Return ResourceManager.GetString("strSpecialThanks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpikesAbbr() As String
            Get
                Return ResourceManager.GetString("strSpikesAbbr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStabilizeMarkers() As String
            Get
                Return ResourceManager.GetString("strStabilizeMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStartEvent() As String
            Get
                Return ResourceManager.GetString("strStartEvent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStartGross() As String
            Get
                Return ResourceManager.GetString("strStartGross", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStartGrossInstr() As String
            Get
                Return ResourceManager.GetString("strStartGrossInstr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStationaryReferenceVideoCalibration() As String
            Get
                Return ResourceManager.GetString("strStationaryReferenceVideoCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStatusLog() As String
            Get
                Return ResourceManager.GetString("strStatusLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStoppingTheCalibration() As String
            Get
                Return ResourceManager.GetString("strStoppingTheCalibration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSubjectsPersonalInfo() As String
            Get
                Return ResourceManager.GetString("strSubjectsPersonalInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSupportFilesSKYNORMnotselectedforpackaging() As String
            Get
                Return ResourceManager.GetString("strSupportFilesSKYNORMnotselectedforpackaging", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSysInfoUnavail() As String
            Get
                Return ResourceManager.GetString("strSysInfoUnavail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTaskscompleted() As String
            Get
                Return ResourceManager.GetString("strTaskscompleted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTasksPaused() As String
            Get
                Return ResourceManager.GetString("strTasksPaused", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTasksStopped() As String
            Get
                Return ResourceManager.GetString("strTasksStopped", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTemplateID() As String
            Get
                Return ResourceManager.GetString("strTemplateID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTemplateRectify() As String
            Get
                Return ResourceManager.GetString("strTemplateRectify", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThecalfilehasbeensaved() As String
            Get
                Return ResourceManager.GetString("strThecalfilehasbeensaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strthecustomecalsettingsfilehasbeensaved() As String
            Get
                Return ResourceManager.GetString("strthecustomecalsettingsfilehasbeensaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTheCustomSettingsWereNotLoaded() As String
            Get
                Return ResourceManager.GetString("strTheCustomSettingsWereNotLoaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTheOldLFrameData() As String
            Get
                Return ResourceManager.GetString("strTheOldLFrameData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThereIsNoFilenameSpecified() As String
            Get
                Return ResourceManager.GetString("strThereIsNoFilenameSpecified", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTherewasanerrorPleasereportthistoMACcustomerservice() As String
            Get
                Return ResourceManager.GetString("strTherewasanerrorPleasereportthistoMACcustomerservice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThisSegmentCannotBeUsedAsAParentSegment() As String
            Get
                Return ResourceManager.GetString("strThisSegmentCannotBeUsedAsAParentSegment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThissegmentnameisnotvalidSeethestatuslogformoreinformation() As String
            Get
                Return ResourceManager.GetString("strThissegmentnameisnotvalidSeethestatuslogformoreinformation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThisVideoDeviceRequiresDisconnecting() As String
            Get
                Return ResourceManager.GetString("strThisVideoDeviceRequiresDisconnecting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThisWillDeleteTheEntireCalibrationTable() As String
            Get
                Return ResourceManager.GetString("strThisWillDeleteTheEntireCalibrationTable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThisWillReplaceYourCurrentSkeletonDefinition() As String
            Get
                Return ResourceManager.GetString("strThisWillReplaceYourCurrentSkeletonDefinition", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThiswillreplaceyourexistingretargetdefinitionDoyouwishtocontinue() As String
            Get
                Return ResourceManager.GetString("strThiswillreplaceyourexistingretargetdefinitionDoyouwishtocontinue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strThumbnails() As String
            Get
                Return ResourceManager.GetString("strThumbnails", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strToOverwriteYouMustCheckTheBox() As String
            Get
                Return ResourceManager.GetString("strToOverwriteYouMustCheckTheBox", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTracksFile() As String
            Get
                Return ResourceManager.GetString("strTracksFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTracksImport() As String
            Get
                Return ResourceManager.GetString("strTracksImport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTransducerOffsets() As String
            Get
                Return ResourceManager.GetString("strTransducerOffsets", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTranslate() As String
            Get
                Return ResourceManager.GetString("strTranslate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTranslation() As String
            Get
                Return ResourceManager.GetString("strTranslation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTrimCapture() As String
            Get
                Return ResourceManager.GetString("strTrimCapture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTrue() As String
            Get
                Return ResourceManager.GetString("strTrue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTryAgainAllowing() As String
            Get
                Return ResourceManager.GetString("strTryAgainAllowing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strType() As String
            Get
                Return ResourceManager.GetString("strType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnableToLoadCustomCalSettingsFile() As String
            Get
                Return ResourceManager.GetString("strUnableToLoadCustomCalSettingsFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnits() As String
            Get
                Return ResourceManager.GetString("strUnits", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnlicensedForLiveMode() As String
            Get
                Return ResourceManager.GetString("strUnlicensedForLiveMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnnamedMarkers() As String
            Get
                Return ResourceManager.GetString("strUnnamedMarkers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUntitled() As String
            Get
                Return ResourceManager.GetString("strUntitled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUpdate() As String
            Get
                Return ResourceManager.GetString("strUpdate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUpdateOptions() As String
            Get
                Return ResourceManager.GetString("strUpdateOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUpdateSlide() As String
            Get
                Return ResourceManager.GetString("strUpdateSlide", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUpdateTheModel() As String
            Get
                Return ResourceManager.GetString("strUpdateTheModel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUpright() As String
            Get
                Return ResourceManager.GetString("strUpright", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUpsideDown() As String
            Get
                Return ResourceManager.GetString("strUpsideDown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strURes() As String
            Get
                Return ResourceManager.GetString("strURes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUseCustompackageoptiontoincludesupportfiles() As String
            Get
                Return ResourceManager.GetString("strUseCustompackageoptiontoincludesupportfiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVersion() As String
            Get
                Return ResourceManager.GetString("strVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVideoCompression() As String
            Get
                Return ResourceManager.GetString("strVideoCompression", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVirtualMarkerSet() As String
            Get
                Return ResourceManager.GetString("strVirtualMarkerSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVisible() As String
            Get
                Return ResourceManager.GetString("strVisible", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVRes() As String
            Get
                Return ResourceManager.GetString("strVRes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWandCalibrationCaptureData() As String
            Get
                Return ResourceManager.GetString("strWandCalibrationCaptureData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWandCalibrationCollectingWandData() As String
            Get
                Return ResourceManager.GetString("strWandCalibrationCollectingWandData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWandCoverageFeedBack() As String
            Get
                Return ResourceManager.GetString("strWandCoverageFeedBack", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWandProcessPopupExceptionIterationEvent() As String
            Get
                Return ResourceManager.GetString("strWandProcessPopupExceptionIterationEvent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWandProcessPopupExceptionMyMessageHandler() As String
            Get
                Return ResourceManager.GetString("strWandProcessPopupExceptionMyMessageHandler", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWandProcessPopupExceptionRefreshMe() As String
            Get
                Return ResourceManager.GetString("strWandProcessPopupExceptionRefreshMe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWebView() As String
            Get
                Return ResourceManager.GetString("strWebView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWeight() As String
            Get
                Return ResourceManager.GetString("strWeight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWhoHaveMade() As String
            Get
                Return ResourceManager.GetString("strWhoHaveMade", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWirelessController() As String
            Get
                Return ResourceManager.GetString("strWirelessController", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWirelessController1() As String
            Get
                Return ResourceManager.GetString("strWirelessController1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWirelessController2() As String
            Get
                Return ResourceManager.GetString("strWirelessController2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWirelessController3() As String
            Get
                Return ResourceManager.GetString("strWirelessController3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWirelessController4() As String
            Get
                Return ResourceManager.GetString("strWirelessController4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strX() As String
            Get
                Return ResourceManager.GetString("strX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXCoordinatesOfCurrentMarkersLocation() As String
            Get
                Return ResourceManager.GetString("strXCoordinatesOfCurrentMarkersLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXOffset() As String
            Get
                Return ResourceManager.GetString("strXOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXRotationAngle() As String
            Get
                Return ResourceManager.GetString("strXRotationAngle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXTab() As String
            Get
                Return ResourceManager.GetString("strXTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXUp() As String
            Get
                Return ResourceManager.GetString("strXUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXYZ() As String
            Get
                Return ResourceManager.GetString("strXYZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXZY() As String
            Get
                Return ResourceManager.GetString("strXZY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strY() As String
            Get
                Return ResourceManager.GetString("strY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYCoordinatesOfCurrentMarkersLocation() As String
            Get
                Return ResourceManager.GetString("strYCoordinatesOfCurrentMarkersLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYOffset() As String
            Get
                Return ResourceManager.GetString("strYOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYouAreNeitherConnectedToCamerasOr() As String
            Get
                Return ResourceManager.GetString("strYouAreNeitherConnectedToCamerasOr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYourSystemIsCalibrated() As String
            Get
                Return ResourceManager.GetString("strYourSystemIsCalibrated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYRotationAngle() As String
            Get
                Return ResourceManager.GetString("strYRotationAngle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYUp() As String
            Get
                Return ResourceManager.GetString("strYUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYXZ() As String
            Get
                Return ResourceManager.GetString("strYXZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYZX() As String
            Get
                Return ResourceManager.GetString("strYZX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZ() As String
            Get
                Return ResourceManager.GetString("strZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZCoordinatesOfCurrentMarkersLocation() As String
            Get
                Return ResourceManager.GetString("strZCoordinatesOfCurrentMarkersLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZeroForcePlatewithOption() As String
            Get
                Return ResourceManager.GetString("strZeroForcePlatewithOption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZOffset() As String
            Get
                Return ResourceManager.GetString("strZOffset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZRotationAngle() As String
            Get
                Return ResourceManager.GetString("strZRotationAngle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZUp() As String
            Get
                Return ResourceManager.GetString("strZUp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZXY() As String
            Get
                Return ResourceManager.GetString("strZXY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZYX() As String
            Get
                Return ResourceManager.GetString("strZYX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TemplateID() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TemplateID", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TemplateRectify() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TemplateRectify", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TFrameSchematic_Large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TFrameSchematic_Large", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TFrameSchematic_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TFrameSchematic_Small", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Undo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Undo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UnhideMarkers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnhideMarkers", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property windowsmediaplayerpausebutton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("windowsmediaplayerpausebutton", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property X() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("X", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
