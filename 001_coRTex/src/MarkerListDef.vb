''' <summary>
''' Resource keys and a tree node standing for the model's marker list. Its display name is built
''' from the live marker count read through EVaRT_dll_Declarations. GetValues and the Selected
''' setter do nothing, and its type id is EditorTypes.MarkerSetDef.
''' </summary>
Public Class MarkerListDefResourceStrings
    Public Const MarkerSetCategory As String = "strMarkerSpaceSet"
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strMarkerSetName"
End Class
Friend Class MarkerListDef
    Inherits Def

    'Please add constructors of this class as needed.
    Sub New()
        ' The order list holds a single empty name, so no property of this class is named in it.
        SetPropertyOrder(New String() {""})
    End Sub

    Public Overrides ReadOnly Property TypeId As Integer
        Get
            Return EditorTypes.MarkerSetDef
        End Get
    End Property

    Public Overrides Sub GetValues()

    End Sub

    Public Overrides Property Selected As Boolean
        Get
            ' Always unselected, and the setter discards the value.
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

#Region "Sortable Props"

    <DisplayNameAttributeLocalizer(MarkerListDefResourceStrings.NameDisplayName),
     DescriptionAttributeLocalizer(MarkerListDefResourceStrings.NameDescription),
     CategoryAttributeLocalizer(MarkerListDefResourceStrings.MarkerSetCategory)>
    Public Overrides ReadOnly Property Name As String
        Get
            ' Read on every get. For example, 25 markers gives "Markers (25)".
            Dim cnt As Integer = EVaRT_dll_Declarations.Model_GetNumberOfMarkers()

            Return "Markers (" & cnt.ToString & ")"

        End Get
    End Property
#End Region
End Class
