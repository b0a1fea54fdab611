''' <summary>
''' Stands for one marker slot by its zero-based index and answers each query by calling the native
''' EVaRT library with that index, storing no marker data itself. Name, selection, hidden state and
''' color are read live on every access, and ChangeIndex points the same object at another slot.
''' </summary>
Friend Class MarkerSlotDef
    Inherits Def
    Implements IndexedDef, HideableDef, ColoredDef
    Private m_iIndex As Integer

    Sub New(ByVal ind As Integer)
        m_iIndex = ind
    End Sub

    Public Sub ChangeIndex(index As Integer) Implements IndexedDef.ChangeIndex
        m_iIndex = index
        ' GetValues has an empty body here, so this call refreshes nothing.
        GetValues()
    End Sub

    Public Overloads Overrides Sub GetValues()

    End Sub

    Public Overloads Overrides ReadOnly Property Name As String
        Get
            ' Fills the inherited m_sbNameSpace buffer with the slot name, then returns its text.
            EVaRT_dll_Declarations.Post_GetSlotName(Index, m_sbNameSpace)
            Return m_sbNameSpace.ToString
        End Get
    End Property

    Public Overloads Overrides Property Selected() As Boolean
        Get
            Return EVaRT_dll_Declarations.Marker_IsSelected(m_iIndex)
        End Get
        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.Marker_SetSelected(m_iIndex, value)
        End Set
    End Property

    Public Overloads Overrides ReadOnly Property TypeId() As Integer
        Get
            Return EditorTypes.objMarker
        End Get
    End Property

    ReadOnly Property Index As Integer Implements IndexedDef.Index
        Get
            Return m_iIndex
        End Get
    End Property

    Public ReadOnly Property OneBasedIndex As Integer Implements IndexedDef.OneBasedIndex
        Get
            ' For display: index 0 reads as 1.
            Return Index + 1
        End Get
    End Property

    Public ReadOnly Property IsHidden() As Boolean Implements HideableDef.IsHidden
        Get
            Return EVaRT_dll_Declarations.Post_MarkerIsHidden(Index)
        End Get
    End Property

    Public ReadOnly Property Color() As System.Drawing.Color Implements ColoredDef.Color
        Get
            Dim nMarkers As Integer = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()
            ' Slots at or past the model's marker count fall back to black. For example, with 5
            ' markers, index 4 gets its mapped color and index 5 gets black.
            If Index < nMarkers Then
                Dim iColorIndex As Integer = EVaRT_dll_Declarations.Model_GetMarkerColorIndex(Index)
                Return ColorControl.GetColor(iColorIndex)
            Else
                Return Drawing.Color.Black
            End If
        End Get
    End Property
End Class
