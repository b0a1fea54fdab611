''' <summary>
''' Holds resource keys, not display text, which RigidBodyListDef passes to its localizer attributes
''' to set the category, display name and description of its Name property.
''' </summary>
Public Class RigidBodyDefResourceStrings

    ''! The rigid body Resource Strings
    Public Const RigidBodyListCategory As String = "strRigidBodyList"
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strRigidBodyListName"
    Public Const MarkersDisplayName As String = "strMarkers"
    Public Const OriginDisplayName As String = "strOrigin"
    Public Const IsUniqueDisplayName As String = "strIsUnique"
End Class
