''' <summary>
''' Chooses whether time-axis values count frames or seconds.
''' </summary>
Friend Enum eTimeAxisUnits
    Frames = 0
    Seconds = 1
End Enum
