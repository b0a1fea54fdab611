' Describes one prop-skeleton marker set for the property grid, identified only by its marker set
' index. Nothing is cached, so Name and EditableName query the native library on each read through
' the shared m_sbNameSpace buffer, and GetValues has nothing to load. ChangeIndex, called through
' IndexedDef, moves the definition to another marker set, and every later read uses the new index.
Imports CortexTypes

Friend Class PropSkeletonMarkerSetDef
    Inherits MainMarkerSetDef
    Implements IndexedDef

#Region "Creation and Destruction"
    Public Sub New(ByVal iMarkerSetIndex As Integer)
        m_iMarkerSetIndex = iMarkerSetIndex

        ' Set the order in which the properties are examined extractd and displayed on the property grid
        SetPropertyOrder(New String() {"EditableName", "File", "SkinFileName", "SkinTransparency", "SkinScaleToData", "SkinUseInverseScale", "SkinUsingGPU"})

        ' Get the values
        GetValues()
    End Sub
#End Region

#Region "Overriding Def routines"
    ''' <summary>
    ''' Get the values
    ''' </summary>
    ''' <remarks>
    ''' We set these values directly when the user attempts to change this properties of this dof
    ''' </remarks>
    Public Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return EditorTypes.kPropSkeletonMarkerSet
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strName")> _
    <CategoryAttributeLocalizer("strModel")> _
    Public Overrides ReadOnly Property Name() As String
        Get
            ' Joins the set name with its marker count, so a set named Cup with 3 markers shows as
            ' "Cup (3 marker prop)".
            EVaRT_dll_Declarations.MarkerSet_GetName(m_iMarkerSetIndex, m_sbNameSpace)
            Dim num As Integer = EVaRT_dll_Declarations.MarkerSet_GetNumberOfMarkers(m_iMarkerSetIndex)
            Return m_sbNameSpace.ToString + " (" + CStr(num) + " marker prop)"
        End Get
    End Property

#Region "Properties available for editing (one property only)"

    <DisplayNameAttributeLocalizer("strName")> _
    <CategoryAttributeLocalizer("strModel")> _
    Public Overrides Property EditableName() As String
        Get
            EVaRT_dll_Declarations.MarkerSet_GetName(m_iMarkerSetIndex, m_sbNameSpace)
            Return m_sbNameSpace.ToString
        End Get
        Set(value As String)
            EVaRT_dll_Declarations.Model_SetName(value)
        End Set
    End Property

#End Region
#End Region

#Region "Overrides of IndexedDef"
    Public Sub ChangeIndex(ByVal newIndex As Integer) Implements IndexedDef.ChangeIndex
        ' Only the stored index changes and nothing is re-read, because every property queries the
        ' library on demand.
        m_iMarkerSetIndex = newIndex
    End Sub

    ReadOnly Property Index() As Integer Implements IndexedDef.Index
        Get
            Return m_iMarkerSetIndex
        End Get
    End Property

    Public ReadOnly Property OneBasedIndex As Integer Implements IndexedDef.OneBasedIndex
        Get
            ' Index is zero-based, so index 0 is shown as 1.
            Return Index + 1
        End Get
    End Property
#End Region


#Region "Member Variables"

    ''' <summary>
    ''' Zero-based marker set index passed to each MarkerSet_ call and kept current by ChangeIndex.
    ''' </summary>
    Private m_iMarkerSetIndex As Integer

#End Region
End Class
