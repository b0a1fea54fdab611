''' <summary>
''' The files of one marker set in a capture manifest: its project file and the data files
''' written for it. CaptureManifest keeps one per marker set, fills them from the engine's slots
''' and edits them in place (RemoveFile, ReplaceFile), so this is a class, shared by reference.
''' </summary>
Public Class MarkerSetManifestFiles
    Public Property PrjFileName As String
    Public Property TrbFileName As String
    Public Property TrcFileName As String
    Public Property HtrFileName As String
    Public Property GtrFileName As String
    Public Property RetargetHtrFileName As String
    Public Property RetargetGtrFileName As String
    Public Property EvtFileName As String
    Public Property EmrFileName As String
End Class
