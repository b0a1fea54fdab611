' Holds the user-graphs view's single draw-cycles flag. SetDrawCycles stores it and, as asked,
' pushes it to the DLL and to the menu check mark. The defaults switch it off.
Option Strict On
Option Explicit On

Friend Class ViewUserGraphsFlags
    Inherits DataViewFlags

    Public Sub New()
        MyBase.New(False)
    End Sub

    Public Overrides Sub RestoreDefaults(ByVal bNotifyDLL As Boolean, ByVal bNotifyUI As Boolean)
        SetDrawCycles(False, bNotifyDLL, bNotifyUI)
    End Sub

    Private DrawCycles As Boolean

    Public Sub SetDrawCycles(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        DrawCycles = value

        ' CInt of a VB Boolean gives −1 for True and 0 for False.
        If notifyDLL Then EVaRT_dll_Declarations.UserGraphs_SetDrawCycles(CInt(value))
        If notifyUI Then My.Forms.MainForm.mnuUserGraphs_DrawCycles.Checked = value
    End Sub

End Class
