''' <summary>
''' Picks a live marker set for a device: "NONE" first, then every loaded marker set by name.
''' </summary>
Friend Class MarkerSetDefConverter
    Inherits DefConverter

    Private Function GetMarkerSets() As List(Of LiveMarkerSetDef)
        Dim sets As New List(Of LiveMarkerSetDef)
        sets.Add(New LiveMarkerSetDef(-1))
        For iMarkerSet As Integer = 0 To MarkerSet_Max() - 1
            If MarkerSet_IsLoaded(iMarkerSet) <> 0 Then sets.Add(New LiveMarkerSetDef(iMarkerSet))
        Next
        Return sets
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(GetMarkerSets())
    End Function

    ''' <summary>
    ''' A name no loaded marker set has gives "NONE".
    ''' </summary>
    Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
        For Each ms As LiveMarkerSetDef In GetMarkerSets()
            If String.Equals(ms.Name, value) Then Return ms
        Next
        Return New LiveMarkerSetDef(-1)
    End Function
End Class
