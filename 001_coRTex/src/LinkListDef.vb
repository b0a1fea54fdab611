''' <summary>
''' Resource keys and a tree node standing for the model's link list. The node's only content is a
''' display name built from the live link count, which it reads through EVaRT_dll_Declarations.
''' GetValues and the Selected setter do nothing, and no real property is given an order.
''' </summary>
Public Class LinkListDefResourceStrings
    Public Const LinkSetCategory As String = "strLinkSet"
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strLinkSetName"
End Class
Friend Class LinkListDef
    Inherits Def

    'Please add constructors of this class as needed.
    Sub New()

        ' The order list holds a single empty name, so no property of this class is named in it.
        SetPropertyOrder(New String() {""})
    End Sub

    Public Overrides ReadOnly Property TypeId As Integer
        Get
            Return EditorTypes.LinkListDef
        End Get
    End Property

    Public Overrides Sub GetValues()
    End Sub

    Public Overrides Property Selected As Boolean
        Get
            ' Always reports unselected, and the setter discards the value, so selection never
            ' sticks on this node.
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

#Region "Sortable Props"

    <DisplayNameAttributeLocalizer(LinkListDefResourceStrings.NameDisplayName),
     DescriptionAttributeLocalizer(LinkListDefResourceStrings.NameDescription),
     CategoryAttributeLocalizer(LinkListDefResourceStrings.LinkSetCategory)>
    Public Overrides ReadOnly Property Name As String
        Get
            ' The count is read on every get, so the label follows the model without GetValues.
            ' For example, 12 links gives "Links (12)".
            Dim cnt As Integer = EVaRT_dll_Declarations.Model_GetNumberOfLinks()

            Return "Links (" & cnt.ToString & ")"
        End Get
    End Property
#End Region

End Class
