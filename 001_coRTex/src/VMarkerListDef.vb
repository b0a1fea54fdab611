' Resource keys and a tree node standing for the model's virtual-marker list. Its display name is
' built from the live virtual-marker count read through EVaRT_dll_Declarations. GetValues and the
' Selected setter do nothing. A nested CategoryAttribute subclass turns one fixed key into the
' localized virtual marker set resource string.
Option Compare Text

Imports Microsoft.VisualBasic.CompilerServices

Public Class VMarkerListDefResourceStrings
    Public Const VirtualMarkerSetCategory As String = "strVirtualMarkerSet"
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strVirtualMarkerSetName"
End Class
Friend Class VMarkerListDef
    Inherits Def
    ''' <summary>
    ''' CategoryAttribute calls GetLocalizedString with the key given to the constructor and shows
    ''' whatever it returns as the category name.
    ''' </summary>
    Private Class VMarkerListDefCategoryAttributeLocalizer
        Inherits System.ComponentModel.CategoryAttribute

        Public Sub New(ByVal category As String)
            MyBase.New(category)
        End Sub

        Protected Overrides Function GetLocalizedString(ByVal [Key] As String) As String
            ' Under Option Compare Text this match ignores case. A key equal to CATEGORY yields
            ' the resource string, and any other key yields "unknown".
            Select Case [Key]
                Case CATEGORY : Return My.Resources.strVirtualMarkerSet
                Case Else : Return "unknown"
            End Select
        End Function

    End Class

    ''' <summary>
    ''' The one key that the nested localizer recognises.
    ''' </summary>
    Const CATEGORY As String = "Virtual Marker Set"

    'Please add constructors of this class as needed.
    Sub New()
        ' The order list holds a single empty name, so no property of this class is named in it.
        SetPropertyOrder(New String() {""})
    End Sub

    Public Overrides ReadOnly Property TypeId As Integer
        Get
            Return EditorTypes.VMarkerSetDef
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


    <DisplayNameAttributeLocalizer(VMarkerListDefResourceStrings.NameDisplayName),
     DescriptionAttributeLocalizer(VMarkerListDefResourceStrings.NameDescription),
     CategoryAttributeLocalizer(VMarkerListDefResourceStrings.VirtualMarkerSetCategory)>
    Public Overrides ReadOnly Property Name As String
        Get
            ' Read on every get. For example, 3 virtual markers gives "VMarkers (3)".
            Dim cnt As Integer = EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()

            Return "VMarkers (" & cnt.ToString & ")"
        End Get
    End Property
#End Region
End Class
