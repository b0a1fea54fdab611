''' <summary>
''' Provides resource keys for marker property labels, and a property-grid row that shows one
''' marker's name, selection, color, optional flag and current-frame position. The row's constructor
''' fixes the order in which properties appear. GetValues must run to refresh the cached color,
''' optional flag and location, because ColorIndex, OptionalMarker, Color and X, Y and Z read only
''' those cached fields. Name and Selected query through model or marker calls on every read. The
''' ColorIndex and OptionalMarker setters update the cache and the model together, so the grid
''' reflects an edit before the next GetValues.
''' </summary>
Public Class MarkerDefResourceStrings
    Public Const MarkerCategory As String = "strMarker"

    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strMarkerName"

    Public Const SizeDisplayName As String = "strSize"
    Public Const SizeDescription As String = "strMarkerSize"

    Public Const OptionalDisplayName As String = "strOptional"
    Public Const OptionalDescription As String = "strCanBeMissingDuringAutoID"

    Public Const ColorDisplayName As String = "strColor"
    Public Const ColorDescription As String = "strMarkerColor"

    Public Const LocationDisplayName As String = "strLocation"
    Public Const LocationDescription As String = "strCurrentFramesMarkerLocation"

    Public Const XDisplayName As String = "strX"
    Public Const XDescription As String = "strXCoordinatesOfCurrentMarkersLocation"

    Public Const YDisplayName As String = "strY"
    Public Const YDescription As String = "strYCoordinatesOfCurrentMarkersLocation"

    Public Const ZDisplayname As String = "strZ"
    Public Const ZDescription As String = "strZCoordinatesOfCurrentMarkersLocation"

End Class

''' <summary>
''' Grid row for one marker. Index -1 means no marker is bound. GetValues, Name and EditableName
''' check for that case.
''' </summary>
Class MarkerDef
    Inherits MarkerBaseDef
    Implements ColoredDef
    Implements RenameableDef

    Private m_fSize As Single = 20
    ''' <summary>
    ''' Stays 0 until GetValues runs on a bound marker, so Color shows the color for index 0
    ''' meanwhile.
    ''' </summary>
    Private m_iColorIndex As Integer = 0
    Private m_bOptional As Boolean = False
    ''' <summary>
    ''' Holds X, Y and Z at positions 0 to 2.
    ''' </summary>
    Private m_fLocation(2) As Single

    ''' <summary>
    ''' The index goes to the base class, and every model call below reads it back through Index.
    ''' </summary>
    Public Sub New(ByVal ind As Integer)
        MyBase.New(ind)
        ' These strings must match the property names exactly, and their order sets the grid's
        ' display sequence.
        Call SetPropertyOrder("EditableName", "OneBasedIndex", "Size", "ColorIndex", "OptionalMarker", "Weight", "X", "Y", "Z")
    End Sub

    Overrides Sub GetValues()
        ' When unbound, the cached color, location and optional flag keep their defaults.
        If Index = -1 Then Exit Sub
        ' GetValues overwrites whatever the ColorIndex setter cached, so after a refresh the cache
        ' holds the model's value.
        m_iColorIndex = Model_GetMarkerColorIndex(Index)
        ' The position comes from the current frame's context, not from the stored model.
        Call Context_GetMarkerPosition(Index, m_fLocation)
        ' The model returns an integer, and any nonzero value means optional.
        m_bOptional = (Model_GetMarkerOptional(Index) <> 0)
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            ' Every MarkerDef reports the same constant, whatever its index.
            TypeId = 1
        End Get
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            ' Selection is not cached; each read asks Marker_IsSelected, so it reflects changes
            ' made outside this row.
            Selected = Marker_IsSelected(Index)
        End Get
        Set(ByVal Value As Boolean)
            Call Marker_SetSelected(Index, Value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strName"), DescriptionAttributeLocalizer("strMarkerName"), System.ComponentModel.MergableProperty(False), CategoryAttributeLocalizer("strMarker")> _
    Public Overrides ReadOnly Property Name() As String
        Get
            If Index = -1 Then
                ' Placeholder text shown for an unbound marker.
                Name = "<Not Set>"
            Else
                ' The model writes the name into the buffer m_sbNameSpace, and ToString then
                ' copies it out, so each read returns the model's current name.
                Model_GetMarkerName(Index, m_sbNameSpace)
                Name = m_sbNameSpace.ToString()
            End If
        End Get
    End Property

    ''' <summary>
    ''' A writable twin of the read-only Name for the RenameableDef contract. Writes go straight to
    ''' the model.
    ''' </summary>
    <DisplayNameAttributeLocalizer("strName"), DescriptionAttributeLocalizer("strMarkerName"), System.ComponentModel.MergableProperty(False), CategoryAttributeLocalizer("strMarker")> _
    Property EditableName() As String Implements RenameableDef.EditableName
        Get
            If Index = -1 Then
                EditableName = "<Not Set>"
            Else
                ' This delegates to Name, so both properties read the model the same way and show
                ' the same text.
                EditableName = Name
            End If
        End Get
        Set(ByVal Value As String)
            ' Renaming an unbound marker is silently ignored.
            If Index = -1 Then Exit Property
            Call Model_SetMarkerName(Index, Value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strSize"), DescriptionAttributeLocalizer("strMarkerSize"), CategoryAttributeLocalizer("strMarker")> _
    ReadOnly Property Size() As String
        Get
            Size = ""
        End Get
    End Property

    <System.ComponentModel.TypeConverter(GetType(LocalizedBooleanTypeConverter)), DisplayNameAttributeLocalizer("strOptional"), DescriptionAttributeLocalizer("strCanBeMissingDuringAutoID"), CategoryAttributeLocalizer("strMarker")> _
    Property OptionalMarker() As Boolean
        Get
            OptionalMarker = m_bOptional
        End Get
        Set(ByVal Value As Boolean)
            m_bOptional = Value
            ' The cache is set first, so the getter returns the new value at once, with no
            ' GetValues call.
            Call Model_SetMarkerOptional(Index, Value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strColor"), DescriptionAttributeLocalizer("strMarkerColor"), CategoryAttributeLocalizer("strMarker"), System.ComponentModel.Editor(GetType(ColorEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Property ColorIndex() As Integer
        Get
            ColorIndex = m_iColorIndex
        End Get
        Set(ByVal Value As Integer)
            m_iColorIndex = Value
            ' Like OptionalMarker, this keeps the cache and the model in step, so Color changes
            ' immediately as well.
            Call Model_SetMarkerColorIndex(Index, Value)
        End Set
    End Property

    ReadOnly Property Color() As Color Implements ColoredDef.Color
        Get
            ' ColorControl maps the cached index to a Color, so the value is only as current as
            ' the last GetValues or ColorIndex set.
            Color = ColorControl.GetColor(m_iColorIndex)
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strLocation"), DescriptionAttributeLocalizer("strCurrentFramesMarkerLocation"), System.ComponentModel.MergableProperty(False), CategoryAttributeLocalizer("strMarker")> _
    ReadOnly Property Location() As Single()
        Get
            ' This returns the cached array itself, so a caller that changes it also changes X, Y
            ' and Z.
            Location = m_fLocation
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strX"), DescriptionAttributeLocalizer("strXCoordinatesOfCurrentMarkersLocation"), System.ComponentModel.MergableProperty(False), CategoryAttributeLocalizer("strMarker")> _
    Overridable ReadOnly Property X() As Single
        Get
            ' The value comes from position 0 of the array that Context_GetMarkerPosition last
            ' filled; before any GetValues it is 0.
            X = m_fLocation(0)
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strY"), DescriptionAttributeLocalizer("strYCoordinatesOfCurrentMarkersLocation"), System.ComponentModel.MergableProperty(False), CategoryAttributeLocalizer("strMarker")> _
    Overridable ReadOnly Property Y() As Single
        Get
            ' Reads position 1 of the same cached array, so it changes only when GetValues
            ' refreshes it.
            Y = m_fLocation(1)
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strZ"), DescriptionAttributeLocalizer("strZCoordinatesOfCurrentMarkersLocation"), System.ComponentModel.MergableProperty(False), CategoryAttributeLocalizer("strMarker")> _
    Overridable ReadOnly Property Z() As Single
        Get
            ' Reads position 2, the last slot of the three-element array declared as
            ' m_fLocation(2).
            Z = m_fLocation(2)
        End Get
    End Property

End Class
