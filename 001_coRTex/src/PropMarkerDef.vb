''' <summary>
''' Grid row for one marker of a prop marker set (the main marker set is a prop): a marker row
''' that also keeps the prop's marker set index.
''' </summary>
Friend Class PropMarkerDef
    Inherits MarkerDef

    Private m_iMarkerSet As Integer

    Public Sub New(ByVal iMarker As Integer, ByVal iMarkerSet As Integer)
        MyBase.New(iMarker)
        m_iMarkerSet = iMarkerSet
    End Sub

    Public ReadOnly Property MarkerSet() As Integer
        Get
            Return m_iMarkerSet
        End Get
    End Property

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 16
        End Get
    End Property
End Class
