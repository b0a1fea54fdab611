''' <summary>
''' One live-mode marker set, by its marker set index; -1 stands for no marker set and is named
''' "NONE". The name is read from the engine on each access.
''' </summary>
Friend Class LiveMarkerSetDef
    Inherits Def

    Private m_iIndex As Integer

    Public Sub New(ByVal iIndex As Integer)
        m_iIndex = iIndex
        SetPropertyOrder("Name")
    End Sub

    ''' <summary>
    ''' The context the main marker set is looked up in: -3 is live.
    ''' </summary>
    Protected Overridable ReadOnly Property Context As Integer
        Get
            Return -3
        End Get
    End Property

    Public Function GetIndex() As Integer
        Return m_iIndex
    End Function

    Public Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 9
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strName")> _
    Public Overrides ReadOnly Property Name() As String
        Get
            If m_iIndex < 0 Then Return "NONE"
            MarkerSet_GetName(m_iIndex, m_sbNameSpace)
            Return m_sbNameSpace.ToString
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Return m_iIndex >= 0 AndAlso Orion_GetMainMarkerSet(Context, 0) = m_iIndex
        End Get
        Set(ByVal value As Boolean)
            If value AndAlso m_iIndex >= 0 Then Orion_SetMainMarkerSet(Context, m_iIndex)
        End Set
    End Property
End Class
