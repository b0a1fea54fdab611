''' <summary>
''' What MainDisplay_GetDistortionOption / MainDisplay_SetDistortionOption take: lens distortion
''' ignored, applied to the 3D graphics, or removed from the video.
''' </summary>
Enum DistortionOption
    DISTORTION_OFF = 0
    DISTORTION_APPLIED_TO_GRAPHICS = 1
    DISTORTION_REMOVED_FROM_VIDEO = 2
End Enum
