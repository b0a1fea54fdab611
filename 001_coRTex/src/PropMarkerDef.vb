''' <summary>
''' Grid row for one marker of a prop marker set (the main marker set is a prop): a marker row with
''' its own type number, which the delete and context-menu code treat as a marker.
''' </summary>
Friend Class PropMarkerDef
    Inherits MarkerDef

    Public Sub New(ByVal iMarker As Integer, ByVal iMarkerSet As Integer)
        MyBase.New(iMarker)
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 16
        End Get
    End Property
End Class
