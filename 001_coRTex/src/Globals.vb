''' <summary>
''' Shared application state: palette slot indices 16 to 24 for background, foreground, floor,
''' camera, 3D background, synthetic, segment and virtual-marker colors, plus a list of forms and
''' dark-mode flags.
''' </summary>
Public Module Globals

    Public Const BACK_COLORINDEX As Short = 16
    Public Const FORE_COLORINDEX As Short = 17
    Public Const FLOOR1_COLORINDEX As Short = 18
    Public Const FLOOR2_COLORINDEX As Short = 19
    Public Const CAMERA_COLORINDEX As Short = 20
    Public Const THREEDBG_COLORINDEX As Short = 21
    Public Const SYNTHETIC_COLORINDEX As Short = 22
    Public Const SEGMENTS_COLORINDEX As Short = 23
    Public Const VMARKER_COLORINDEX As Short = 24
    Public AllFormsInAssembly As New List(Of System.Windows.Forms.Form)
    Public Property DarkModeEnabled As Boolean = False
    Public Property ColorsAdjusted As Boolean
End Module
