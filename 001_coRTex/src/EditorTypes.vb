''' <summary>
''' Def.TypeId values the defs refer to by name; the other defs return their number directly
''' (1 marker, 2 virtual marker, 3 link, 4 segment, 6 camera, 9 loaded marker set, 14 skeleton, ...).
''' DefContextMenuManager and CaptureControl pick menus and delete actions by these numbers.
''' </summary>
Enum EditorTypes
    objMarker = 1
    kGloveDof = 5
    LinkListDef = 10
    MarkerSetDef = 11
    VMarkerSetDef = 12
    kPropSkeletonMarkerSet = 13
    MainMarkerSetDef = 15
    kRigidBodyList = 24
End Enum
