''' <summary>
''' The main marker set's grid when it is a prop: its name, shown with its marker count, and the
''' name to edit.
''' </summary>
Friend Class PropDef
    Inherits Def

    Private m_iMarkerSet As Integer

    Public Sub New(ByVal iMarkerSet As Integer)
        m_iMarkerSet = iMarkerSet
        SetPropertyOrder("EditableName")
    End Sub

    Public Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return EditorTypes.kPropSkeletonMarkerSet
        End Get
    End Property

    Public Overrides ReadOnly Property Name() As String
        Get
            ' For example, a set named Box with 4 markers shows as "Box (4 marker prop)".
            Return EditableName + " (" + CStr(MarkerSet_GetNumberOfMarkers(m_iMarkerSet)) + " marker prop)"
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strName"), CategoryAttributeLocalizer("strModel")> _
    Public Property EditableName() As String
        Get
            MarkerSet_GetName(m_iMarkerSet, m_sbNameSpace)
            Return m_sbNameSpace.ToString
        End Get
        Set(ByVal value As String)
            Model_SetName(value)
        End Set
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
End Class
