' Opens the calibration details dialog for one table entry, titled with its encoder values and
' placed at a given point.
Option Explicit On
Friend Class CamTrackCal_Details
    Inherits SmartForm

    Public Overloads Sub LoadOrPopDialog(ByVal Location As Point, ByVal iIteration As Integer)
        Dim Zoom, Focus As Integer
        CamTrackCal_GetTableEntryEncoderValues(iIteration, Focus, Zoom)
        Text = "Calibration for Focus=" + CStr(Focus) + ", Zoom=" + CStr(Zoom)
        DetailsGrid.RefreshMe_Iteration(iIteration)
        Me.Location = Location
        ' Manual start makes the form use the Location just set instead of a default placement.
        StartPosition = Windows.Forms.FormStartPosition.Manual
        LoadOrPopDialog()
    End Sub

End Class
