''' <summary>
''' Picks a marker (a link end, a segment's origin or axis marker): "&lt;Not Set&gt;" (index -1),
''' then the markers and the virtual markers of the model, by name.
''' </summary>
Friend Class MarkerDefConverter
    Inherits DefConverter

    Private Function GetMarkers() As List(Of MarkerBaseDef)
        Dim markers As New List(Of MarkerBaseDef)
        Dim nMarkers As Integer = Model_GetNumberOfMarkers() + Model_GetNumberOfVMarkers()
        For index As Integer = -1 To nMarkers - 1
            markers.Add(MarkerBaseDef.GetMarker(index))
        Next
        Return markers
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(GetMarkers())
    End Function

    ''' <summary>
    ''' The first marker with that name; Nothing when no marker has it.
    ''' </summary>
    Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
        For Each marker As MarkerBaseDef In GetMarkers()
            If String.Equals(marker.Name, value) Then Return marker
        Next
        Return Nothing
    End Function
End Class
