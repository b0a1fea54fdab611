''' <summary>
''' Represents the rigid body list node as a Def with no editable state: it is never reported as
''' selected, it ignores selection changes, and GetValues does nothing. Its Name is rebuilt on each
''' read by joining the localized rigid body label with the count from Nail_GetNumberOfSubRegions,
''' giving the form "label (4)".
''' </summary>
Friend Class RigidBodyListDef
    Inherits Def

    ' These functions define the Def
    Public Sub New()
        SetPropertyOrder(New String() {""})
    End Sub
    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return EditorTypes.kRigidBodyList
        End Get
    End Property
    Public Overrides Sub GetValues()
    End Sub

    Public Overrides Property Selected() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    <DisplayNameAttributeLocalizer(RigidBodyDefResourceStrings.NameDisplayName)> _
    <DescriptionAttributeLocalizer(RigidBodyDefResourceStrings.NameDescription)> _
    <CategoryAttributeLocalizer(RigidBodyDefResourceStrings.RigidBodyListCategory)> _
    Public Overrides ReadOnly Property Name() As String
        Get
            Dim rigidBodies As Integer = EVaRT_dll_Declarations.Nail_GetNumberOfSubRegions
            Return My.Resources.strRigidBodies & " (" & rigidBodies.ToString & ")"
        End Get
    End Property
End Class
