''' <summary>
''' Holds, as constants, the resource key names used to build localized attributes for segment
''' definition properties. Three keys name property categories: general, skeleton builder and
''' calcium. Most properties have a pair of keys, one for the display name and one for the
''' description. These cover index, name, parent segment, origin marker, long axis, plane axis, the
''' three rotation offsets, joint type, attachments and length. Translation, rotation angle and
''' rotation axis have only display-name keys. Each value is a key to look up, not the text shown.
''' </summary>
Public Class SegmentDefResourceStrings
    ' Strings used to create localized attributes for segment definition
    Public Const GeneralCategory As String = "strGeneral"
    Public Const SkeletonBuilderCategory As String = "strSkeletonBuilder"
    Public Const CalciumCategory As String = "strCalcium"

    Public Const IndexDisplayName As String = "strIndex"
    Public Const IndexDescription As String = "strSegmentIndex"
    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strSegmentName"
    Public Const ParentSegmentDisplayName As String = "strParentSegment"
    Public Const ParentSegmentDescription As String = "strParentSegmentName"

    Public Const OriginMarkerDisplayName As String = "strOriginMarker"
    Public Const OriginMarkerDescription As String = "strOriginMarkerName"
    Public Const LongAxisBoneDisplayName As String = "strLongAxisBone"
    Public Const LongAxisBoneDescription As String = "strLongAxisMarker"
    Public Const PlaneAxisDisplayName As String = "strPlaneAxis"
    Public Const PlaneAxisDescription As String = "strPlaneAxisMarkerName"
    Public Const RXOffsetDisplayName As String = "strRXOffset"
    Public Const RXOffsetDescription As String = "strXRotationAngle"
    Public Const RYOffsetDisplayName As String = "strRYOffset"
    Public Const RYOffsetDescription As String = "strYRotationAngle"
    Public Const RZOffsetDisplayName As String = "strRZOffset"
    Public Const RZOffsetDescription As String = "strZRotationAngle"

    Public Const JointTypeDisplayName As String = "strJointType"
    Public Const JointTypeDescription As String = "strSegmentJointType"

    Public Const AttachmentsDisplayName As String = "strAttachments"
    Public Const AttachmentsDescription As String = "strMarkerAttachments"

    Public Const LengthDisplayName As String = "strLength"
    Public Const LengthDescription As String = "strSegmentLength"
    Public Const TranslationDisplayName As String = "strTranslation"
    Public Const RotationAngleDisplayName As String = "strRotationAngle"
    Public Const RotationAxisDisplayName As String = "strRotationAxis"
End Class
