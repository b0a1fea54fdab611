' Presents one rigid body section, identified by its subset index, in a property grid. Every value
' is read from or written to the Nail_, SubRegion_ and RigidSubset_ functions on access, so
' GetValues has nothing to cache and ChangeIndex only needs to swap the index. The marker count
' opens a popup through EllipsisRigidBodySectionMarkers instead of being edited inline.
Imports System.ComponentModel

Friend Class RigidBodySectionDef
    Inherits Def
    Implements IndexedDef
    Implements RenameableDef

    Private m_iSubset As Integer
    Private m_Markers As List(Of Integer)
    Private m_Offsets As List(Of SegmentAttachmentDef)

    Public Sub New(ByVal iSection As Integer)
        Me.m_iSubset = iSection
        SetPropertyOrder(New String() {"EditableName", "IsUnique", "Origin", "NumMarkers", "Markers"})
        Me.GetValues()
    End Sub

    ''' <summary>
    ''' Editable view of Name: reading goes through the same Nail_GetSubRegionName lookup, and
    ''' writing goes straight to Nail_SetSubRegionName with no local copy.
    ''' </summary>
    <DisplayNameAttributeLocalizer("strName")> Property EditableName() As String Implements RenameableDef.EditableName
        Get
            Return Name
        End Get
        Set(ByVal Value As String)
            Nail_SetSubRegionName(m_iSubset, Value)
        End Set
    End Property


    Public Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property Name() As String
        Get
            ' A fresh buffer with capacity 128 on each read, unlike the shared Def buffer used by
            ' other Def types.
            Dim sNewName As New Text.StringBuilder(128)
            Nail_GetSubRegionName(m_iSubset, sNewName)
            Return sNewName.ToString()
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Return (SubRegion_IsSelected(m_iSubset) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SubRegion_SetSelected(m_iSubset, Value)
        End Set
    End Property

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 21
        End Get
    End Property

    Public ReadOnly Property Index() As Integer Implements IndexedDef.Index
        Get
            Return m_iSubset
        End Get
    End Property

    Public ReadOnly Property OneBasedIndex As Integer Implements IndexedDef.OneBasedIndex
        Get
            Return Index + 1
        End Get
    End Property

    ''' <summary>
    ''' Re-points this object at another section; because nothing is cached, every property then
    ''' reports the new section.
    ''' </summary>
    Public Sub ChangeIndex(ByVal newIndex As Integer) Implements IndexedDef.ChangeIndex
        Me.m_iSubset = newIndex
        Me.GetValues()
    End Sub

    <TypeConverter(GetType(LocalizedBooleanTypeConverter)),
    DisplayNameAttributeLocalizer("strIsUnique")>
    Public Property IsUnique() As Boolean
        Get
            Return (RigidSubset_GetIsUnique(m_iSubset) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            RigidSubset_SetIsUnique(m_iSubset, Value)
        End Set
    End Property

    ''' <summary>
    ''' Count read live from the section; the setter ignores its input, so the value the editor
    ''' returns has no effect and changes are made in the popup.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer("strMarkers"),
    Editor(GetType(EllipsisRigidBodySectionMarkers), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property NumMarkers() As Integer
        Get
            Return Nail_GetNumberOfMarkersInSubRegion(m_iSubset)
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    <DisplayNameAttributeLocalizer("strOrigin")>
    Public ReadOnly Property Origin() As String
        Get
            Dim X As Single, Y As Single, Z As Single
            Nail_GetSubRegionOrigin(m_iSubset, X, Y, Z)
            ' Default Single formatting with the current culture, for example 1.5, 0 and -2 give
            ' "[1.5, 0, -2]".
            Return "[" & X & ", " & Y & ", " & Z & "]"
        End Get
    End Property

End Class

Friend Class EllipsisRigidBodySectionMarkers
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    ''' <summary>
    ''' Gives focus to the main form, then opens the section popup for the edited object's index; it
    ''' returns Nothing, which the empty NumMarkers setter discards.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim o As Object = context.Instance
        Dim rbsDef As RigidBodySectionDef = o
        MainForm.TakeFocus()
        SubRegionDefinitionPopup.LoadOrPop(rbsDef.Index)
        Return Nothing
    End Function

End Class
