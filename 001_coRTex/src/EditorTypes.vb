''' <summary>
''' Object type numbers: the Def.TypeId of each kind of def, which DefContextMenuManager and
''' CaptureControl pick menus and delete actions by, and the same numbers the 3D view picks and
''' gizmos take (1 marker, 2 virtual marker, 3 link, 4 segment, 6 camera, 7 unnamed marker). Most
''' defs return their number directly; these are the ones referred to by name.
''' </summary>
Enum EditorTypes
    None = 0
    objMarker = 1
    Segment = 4
    kGloveDof = 5
    LinkListDef = 10
    MarkerSetDef = 11
    VMarkerSetDef = 12
    kPropSkeletonMarkerSet = 13
    MainMarkerSetDef = 15
    kRigidBodyList = 24
End Enum
