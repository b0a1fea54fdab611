Partial Module EVaRT_dll_Declarations

    ''' <summary>
    ''' The engine's colour table entry Index (0 to 15 the marker colours, 16 background, 17
    ''' foreground, 18 and 19 the live and post floors, 21 the 3D background, 22 synthetic data,
    ''' 23 segments, 24 virtual markers), the counterpart of Colors_SetColor; red in the low byte.
    ''' </summary>
    Public Declare Function LookupColor Lib "Cortex.dll" (ByVal Index As Integer) As Integer

End Module
