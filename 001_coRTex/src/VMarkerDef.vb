''' <summary>
''' Grid row for one virtual marker. Index is the combined index (the markers come first), VIndex
''' the virtual marker's own index that the engine's VMarker calls take.
''' </summary>
Friend Class VMarkerDef
    Inherits MarkerBaseDef

    Public Sub New(ByVal index As Integer)
        MyBase.New(index)
        SetPropertyOrder("Name", "VIndex", "Type")
    End Sub

    Public Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 2
        End Get
    End Property

    <DisplayNameAttributeLocalizer(VMarkerDefResourceStrings.VMarkerDisplayName),
     DescriptionAttributeLocalizer(VMarkerDefResourceStrings.VMarkerDescription),
     CategoryAttributeLocalizer(VMarkerDefResourceStrings.VirtualMarkerCategory),
     System.ComponentModel.MergableProperty(False)>
    Public ReadOnly Property VIndex() As Integer
        Get
            Return Index - Model_GetNumberOfMarkers()
        End Get
    End Property

    <DisplayNameAttributeLocalizer(VMarkerDefResourceStrings.NameDisplayName),
     DescriptionAttributeLocalizer(VMarkerDefResourceStrings.NameDescription),
     CategoryAttributeLocalizer(VMarkerDefResourceStrings.VirtualMarkerCategory),
     System.ComponentModel.MergableProperty(False)>
    Public Overrides ReadOnly Property Name() As String
        Get
            Model_GetVMarkerName(VIndex, m_sbNameSpace)
            Return m_sbNameSpace.ToString()
        End Get
    End Property

    ''' <summary>
    ''' How the engine builds this virtual marker from its markers (Model_GetVMarkerType).
    ''' </summary>
    <DisplayNameAttributeLocalizer(VMarkerDefResourceStrings.TypeDisplayName),
     DescriptionAttributeLocalizer(VMarkerDefResourceStrings.TypeDescription),
     CategoryAttributeLocalizer(VMarkerDefResourceStrings.VirtualMarkerCategory)>
    Public ReadOnly Property Type() As Integer
        Get
            Return Model_GetVMarkerType(VIndex)
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Return VMarker_IsSelected(VIndex) <> 0
        End Get
        Set(ByVal Value As Boolean)
            VMarker_SetSelected(VIndex, CInt(Value))
        End Set
    End Property
End Class
