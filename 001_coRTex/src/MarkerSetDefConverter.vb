''' <summary>
''' Picks a live marker set for a device: "NONE" first, then every loaded marker set by name. A
''' name no loaded marker set has gives "NONE".
''' </summary>
Friend Class MarkerSetDefConverter
    Inherits DefConverter

    Protected Overrides Function GetDefs() As List(Of Def)
        Dim sets As New List(Of Def)
        sets.Add(New LiveMarkerSetDef(-1))
        For iMarkerSet As Integer = 0 To MarkerSet_Max() - 1
            If MarkerSet_IsLoaded(iMarkerSet) <> 0 Then sets.Add(New LiveMarkerSetDef(iMarkerSet))
        Next
        Return sets
    End Function

    Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
        Return If(MyBase.DoConvertFrom(value), New LiveMarkerSetDef(-1))
    End Function
End Class
