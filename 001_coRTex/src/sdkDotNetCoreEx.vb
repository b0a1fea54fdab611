Namespace sdkDotNetCoreEx

    ''' <summary>
    ''' Which cameras Cameras_SetEditGroup makes settings changes apply to: all of them, or the
    ''' motion-capture cameras picked in the camera list.
    ''' </summary>
    Public Enum eEditGroup
        egEDIT_ALL = 0
        egMOTION_CAPTURE = 1
    End Enum

    ''' <summary>
    ''' TrackControl_SetShapeAnalysisFlag's values, in the order of CameraSettings' option buttons
    ''' (its RefreshMe checks the button at the engine's flag as an index).
    ''' </summary>
    Public Enum eShapeAnalysis
        ShapeOFF = 0
        ShapeON = 1
        ShapeWEAK = 2
    End Enum

End Namespace
