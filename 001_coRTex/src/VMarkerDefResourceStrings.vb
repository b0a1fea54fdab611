''' <summary>
''' Resource-key constants for the virtual-marker properties: one category key that groups them in
''' the grid, display-name keys for the labels and, for most properties, a paired description key.
''' </summary>
Public Class VMarkerDefResourceStrings
    Public Const VirtualMarkerCategory As String = "strVirtualMarker"
    
    Public Const VMarkerDisplayName As String = "strVIndex"
    Public Const VMarkerDescription As String = "strVirtualMarkerIndex"

    ''' <summary>
    ''' Same key as LinkDefResourceStrings.NameDisplayName, so both labels come from one resource
    ''' entry and change together.
    ''' </summary>
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strVirtualMarkerName"
    Public Const MarkerNameDescription = "strMarkerName"


    Public Const TypeDisplayName As String = "strType"
    Public Const TypeDescription As String = "strVirtualMarkerType"

    Public Const OriginMarkerDisplayName As String = "strOriginMarker"
    Public Const OriginMarkerDescription As String = "strVirtualMarkersOriginMarkerName"

    Public Const LongAxisYDisplayName As String = "strLongAxisY"
    Public Const LongAxisYDisplayDescription As String = "strVirtualMarkersLongAxisYMarkerName"

    Public Const PlaneAxisXYDisplayName As String = "strPlaneAxisXY"
    Public Const PlaneAxisXYDescription As String = "strVirtualMarkersPlaneAxisXYMarkerName"

    ''' <summary>
    ''' The three offsets have display-name keys only, with no description keys.
    ''' </summary>
    Public Const XOffsetDisplayName As String = "strXOffset"
    Public Const YOffsetDisplayName As String = "strYOffset"
    Public Const ZOffsetDisplayName As String = "strZOffset"

    Public Const MarkerDisplayName As String = "strMarker"
    Public Const MarkerDescription As String = "strThemarkeringlobalcoordinates"

    Public Const SegmentDisplayName As String = "strSegment"
    Public Const SegmentDescription As String = "strThesegmenttomakethemarkerrelativeto"

End Class
