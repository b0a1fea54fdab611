''' <summary>
''' Resource keys for the link properties, equal to the literals LinkDef passes to its localizing
''' attributes, so both resolve to the same resource entries; renaming a key means changing it here,
''' in LinkDef and in the resources.
''' </summary>
Public Class LinkDefResourceStrings
    Public Const LinkCategory As String = "strLink"

    Public Const IndexDisplayName As String = "strIndex"
    Public Const IndexDescription As String = "strLinksIndex"

    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strLinksName"

    Public Const Marker1DisplayName As String = "strMarker1"
    Public Const Marker1Description As String = "strLinkFROMThisMarker"

    Public Const Marker2DisplayName As String = "strMarker2"
    Public Const Marker2Description As String = "strLinkTOThisMarker"

    Public Const ColorDisplayName As String = "strColor"
    Public Const ColorDescription As String = "strLinksColor"

    Public Const ExtraStretchDisplayName As String = "strExtraStretch"
    Public Const ExtraStretchDescription As String = "strAmountTheLinkIsAllowedToStretch"

    ''' <summary>
    ''' Min and max length and visibility have display-name keys only, matching LinkDef, which gives
    ''' those properties no description.
    ''' </summary>
    Public Const MinLinkLengthDisplayName As String = "strMinLinkLength"

    Public Const MaxLinkLengthDisplayName As String = "strMaxLinkLength"

    Public Const VisibleDisplayName As String = "strVisible"

End Class
