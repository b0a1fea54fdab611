Partial Class MainForm
    Inherits SmartForm

    Public WithEvents ThreeDPopup_ShowSkin As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowSkeletonAxes As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowForces As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowBackCalcMarkers As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowModelPose As ToolStripMenuItem

    Public WithEvents sep11 As ToolStripSeparator

    Public WithEvents ThreeDPopup_ShowCameras As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowCameraRays As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowFieldOfView As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowFloor As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowVolume As ToolStripMenuItem

    Public WithEvents ThreeDPopup_ShowVideo As ToolStripMenuItem

    Public WithEvents sep12 As ToolStripSeparator

    Public WithEvents ThreeDPopup_Center As ToolStripMenuItem

    Public WithEvents ThreeDPopup_KeepCentered As ToolStripMenuItem

    Public WithEvents ThreeDPopup_Mirrored As ToolStripMenuItem

    Public WithEvents sep13 As ToolStripSeparator

    Public WithEvents ThreeDPopup_PerspectiveView As ToolStripMenuItem

    Public WithEvents ThreeDPopup_FrontView As ToolStripMenuItem

    Public WithEvents ThreeDPopup_SideView As ToolStripMenuItem

    Public WithEvents ThreeDPopup_TopView As ToolStripMenuItem

    Public WithEvents sep14 As ToolStripSeparator

    Public WithEvents ThreeDPopup_AutoRotate As ToolStripMenuItem

    Public WithEvents ThreeDPopup_RelativeViewing As ToolStripMenuItem

    Public WithEvents mnuExportTRB As ToolStripMenuItem

    Public WithEvents mnuExportTRC As ToolStripMenuItem

    Public WithEvents X_Button As Button
End Class
