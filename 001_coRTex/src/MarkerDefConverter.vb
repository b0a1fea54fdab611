''' <summary>
''' Picks a marker (a link end, a segment's origin or axis marker): "&lt;Not Set&gt;" (index -1),
''' then the markers and the virtual markers of the model, by name. A name no marker has gives
''' Nothing.
''' </summary>
Friend Class MarkerDefConverter
    Inherits DefConverter

    Protected Overrides Function GetDefs() As List(Of Def)
        Dim markers As New List(Of Def)
        Dim nMarkers As Integer = Model_GetNumberOfMarkers() + Model_GetNumberOfVMarkers()
        For index As Integer = -1 To nMarkers - 1
            markers.Add(MarkerBaseDef.GetMarker(index))
        Next
        Return markers
    End Function
End Class
