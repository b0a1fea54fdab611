''' <summary>
''' Resource keys and the abstract base for single-marker nodes. GetMarker maps one flat index
''' across real markers followed by virtual markers and builds the matching subclass. Each node
''' keeps only its index, and reads its hidden state from the library through that index.
''' ChangeIndex lets a node be retargeted to another index and reloads its values at once.
''' </summary>
Public Class MarkerBaseDefResourceStrings
    Public Const IndexDisplayName As String = "strIndex"
    Public Const IndexDescription As String = "strMarkerIndex"
End Class
<System.ComponentModel.TypeConverter(GetType(MarkerDefConverter))>
Friend MustInherit Class MarkerBaseDef
    Inherits Def
    Implements HideableDef
    Implements IndexedDef


    ''' <summary>
    ''' Real markers take indexes 0 to N-1 and virtual markers N to N+V-1. For example, with 10
    ''' markers and 3 virtual ones, 4 gives a MarkerDef, 11 a VMarkerDef, and 13 or more gives
    ''' Nothing. -1 passes the first test and becomes a MarkerDef, while anything below -1 gives
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetMarker(index As Integer) As MarkerBaseDef
        Dim iNumberOfMarkers As Integer = EVaRT_dll_Declarations.Model_GetNumberOfMarkers
        Dim iNumberOfVirtualMarkers As Integer = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers

        If index < -1 Then
            ' !!!! BLUE HACK
            Return Nothing
        ElseIf index < iNumberOfMarkers Then
            Return New MarkerDef(index)
        ElseIf index < iNumberOfMarkers + iNumberOfVirtualMarkers Then
            Return New VMarkerDef(index)
        Else
            'programming error (someone deleted a marker without updating the tree)
            Return Nothing
        End If
    End Function

    Private m_Index As Integer


    'Please add constructors of this class as needed.
    Protected Sub New(index As Integer)
        m_Index = index
    End Sub

    ''' <summary>
    ''' GetValues runs after the index is replaced because the node now stands for a different
    ''' marker.
    ''' </summary>
    Public Sub ChangeIndex(index As Integer) Implements IndexedDef.ChangeIndex
        m_Index = index
        GetValues()
    End Sub

#Region "Sortable Props"

    <DisplayNameAttributeLocalizer(MarkerBaseDefResourceStrings.IndexDisplayName),
     DescriptionAttributeLocalizer(MarkerBaseDefResourceStrings.IndexDescription),
     System.ComponentModel.MergableProperty(False)>
    Public ReadOnly Property Index As Integer Implements IndexedDef.Index
        Get
            Return m_Index
        End Get
    End Property

    <DisplayNameAttributeLocalizer(MarkerBaseDefResourceStrings.IndexDisplayName),
     DescriptionAttributeLocalizer(MarkerBaseDefResourceStrings.IndexDescription),
     System.ComponentModel.MergableProperty(False)>
    Public ReadOnly Property OneBasedIndex As Integer Implements IndexedDef.OneBasedIndex
        Get
            ' For display, for example index 0 shows as 1.
            Return Index + 1
        End Get
    End Property

#End Region

    Public ReadOnly Property IsHidden As Boolean Implements HideableDef.IsHidden
        Get
            ' Queried from the library on each get, using the current index.
            Return EVaRT_dll_Declarations.Post_MarkerIsHidden(Index)
        End Get
    End Property
End Class
