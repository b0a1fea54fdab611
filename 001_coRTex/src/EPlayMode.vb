''' <summary>
''' Post playback direction, as LoadedTracks_SetPlayMode / LoadedTracks_GetPlayMode give it; 0 is
''' not playing.
''' </summary>
Enum EPlayMode
    NOT_PLAYING = 0
    PLAY_FORWARD = 1
    PLAY_BACKWARD = 2
End Enum
