''' <summary>
''' Represents one marker slot addressed by an integer index, with no cached state beyond that
''' index: Name and Selected call into EVaRT_dll_Declarations on every access. ChangeIndex retargets
''' the object by replacing the index and then calling GetValues, which is empty here. OneBasedIndex
''' is Index plus one, so index 0 is reported as 1.
''' </summary>
Friend Class UMarkerSlotDef
    Inherits Def
    Implements IndexedDef

    Private m_iIndex As Integer
    Public Sub New(ind As Integer)
        m_iIndex = ind
    End Sub
    Public Sub ChangeIndex(index As Integer) Implements IndexedDef.ChangeIndex
        m_iIndex = index
        GetValues()
    End Sub
    Public Overrides Sub GetValues()

    End Sub

    Public Overrides ReadOnly Property Name() As String
        Get
            ' The library call fills m_sbNameSpace, and its text is then returned, so each read
            ' fetches the name afresh for the current index.
            EVaRT_dll_Declarations.UMarker_GetName(m_iIndex, m_sbNameSpace)

            Return m_sbNameSpace.ToString()
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Return EVaRT_dll_Declarations.UMarker_IsSelected(m_iIndex) <> 0
        End Get
        Set
            EVaRT_dll_Declarations.UMarker_SetSelected(m_iIndex, Value)
        End Set
    End Property
    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 7
        End Get
    End Property
    Public ReadOnly Property Index() As Integer Implements IndexedDef.Index
        Get
            Return m_iIndex
        End Get
    End Property
    Public ReadOnly Property OneBasedIndex() As Integer Implements IndexedDef.OneBasedIndex
        Get
            Return Index + 1
        End Get
    End Property
End Class
