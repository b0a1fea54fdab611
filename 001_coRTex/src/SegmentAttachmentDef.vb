' Presents one marker attachment of a segment in a property grid. SegmentAttachmentDef holds only
' an index and its parent SegmentDef; each property calls m_Parent.GetAttachment(Index) when read,
' and weight edits go back through m_Parent.SetAttachmentWeight. Refreshing is delegated to the
' parent, so the parent's data backs every value shown.
Imports System.ComponentModel

Public Class SegmentAttachmentDefResourceStrings

    ''' <summary>
    ''' Keys for the localizer attributes; the offset entries have display names only.
    ''' </summary>
    Public Const SegmentAttachmentCategory As String = "strSegmentAttachment"

    Public Const MarkerDisplayName As String = "strMarker"
    Public Const MarkerDescription As String = "strMarkerName"

    Public Const IndexDisplayName As String = "strIndex"
    Public Const IndexDescription As String = "strAttachmentIndex"

    Public Const XOffsetDisplayName As String = "strXOffset"
    Public Const YOffsetDisplayName As String = "strYOffset"
    Public Const ZOffsetDisplayName As String = "strZOffset"

    Public Const WeightDisplayName As String = "strWeight"
    Public Const WeightDescription As String = "strAttachmentWeight"


End Class
Friend Class SegmentAttachmentDef
    Inherits Def
    Implements IndexedDef

    Private m_Parent As SegmentDef
    Private m_Index As Integer

    ''' <summary>
    ''' Picks which weight property the grid lists: the editable Weight when
    ''' GlobalScope.IsCalciumLicensed() is true, otherwise ReadOnly_Weight, which shows the same
    ''' number with no setter. The check runs once here, so a licence change after construction does
    ''' not alter the list.
    ''' </summary>
    Public Sub New(ByVal ind As Integer, ByVal parent As SegmentDef)
        m_Index = ind
        m_Parent = parent
        If GlobalScope.IsCalciumLicensed() Then
            SetPropertyOrder(New String() {"Name", "OffsetX", "OffsetY", "OffsetZ", "Weight"})
        Else
            SetPropertyOrder(New String() {"Name", "OffsetX", "OffsetY", "OffsetZ", "ReadOnly_Weight"})
        End If

    End Sub

    ''' <summary>
    ''' After moving to another attachment slot the parent is refreshed, since all values come from
    ''' it.
    ''' </summary>
    Public Sub ChangeIndex(ByVal index As Integer) Implements IndexedDef.ChangeIndex
        m_Index = index
        Me.GetValues()
    End Sub

    Public Overrides Sub GetValues()
        m_Parent.GetValues()
    End Sub


    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 8
        End Get
    End Property

    ''' <summary>
    ''' Attachments cannot be selected: the getter always returns False and the setter drops the
    ''' value.
    ''' </summary>
    Public Overrides Property Selected() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.MarkerDisplayName),
    DescriptionAttributeLocalizer(SegmentAttachmentDefResourceStrings.MarkerDescription),
    MergableProperty(False),
    CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public Overrides ReadOnly Property Name() As String
        Get
            ' Two lookups: the attachment's iMarker gives a model marker index, whose name
            ' Model_GetMarkerName writes into the shared Def buffer; the text is copied out at
            ' once.
            Dim markerIdx As Integer = m_Parent.GetAttachment(Index).iMarker
            Model_GetMarkerName(markerIdx, Def.m_sbNameSpace)
            Return Def.m_sbNameSpace.ToString()
        End Get
    End Property

    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.IndexDisplayName),
    DescriptionAttributeLocalizer(SegmentAttachmentDefResourceStrings.IndexDescription),
    MergableProperty(False),
    CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public ReadOnly Property Index() As Integer Implements IndexedDef.Index
        Get
            Return m_Index
        End Get
    End Property

    ''' <summary>
    ''' Uses the same keys as Index, so the grid labels both alike; attachment 0 shows as 1.
    ''' </summary>
    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.IndexDisplayName),
   DescriptionAttributeLocalizer(SegmentAttachmentDefResourceStrings.IndexDescription),
   MergableProperty(False),
   CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public ReadOnly Property OneBasedIndex As Integer Implements IndexedDef.OneBasedIndex
        Get
            Return Index + 1
        End Get
    End Property

    ''' <summary>
    ''' The plain Description attribute passes its key text as written rather than through the
    ''' localizer; elements 0, 1 and 2 of MarkerOffset hold X, Y and Z.
    ''' </summary>
    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.XOffsetDisplayName),
    System.ComponentModel.Description("strXOffset"),
    MergableProperty(False),
    CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public ReadOnly Property OffsetX() As Single
        Get
            Return m_Parent.GetAttachment(Index).MarkerOffset(0)
        End Get
    End Property

    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.YOffsetDisplayName),
   System.ComponentModel.Description("strYOffset"),
   MergableProperty(False),
   CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public ReadOnly Property OffsetY() As Single
        Get
            Return m_Parent.GetAttachment(Index).MarkerOffset(1)
        End Get
    End Property

    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.ZOffsetDisplayName),
    System.ComponentModel.Description("strZOffset"),
   MergableProperty(False),
   CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public ReadOnly Property OffsetZ() As Single
        Get
            Return m_Parent.GetAttachment(Index).MarkerOffset(2)
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes through the parent on each access, so setting 0.5 here calls
    ''' SetAttachmentWeight(Index, 0.5) and the getter then shows whatever the parent holds.
    ''' </summary>
    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.WeightDisplayName),
    System.ComponentModel.Description(SegmentAttachmentDefResourceStrings.WeightDescription),
    CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public Property Weight() As Double
        Get
            Return m_Parent.GetAttachment(Index).Weight
        End Get
        Set(ByVal Value As Double)
            m_Parent.SetAttachmentWeight(Index, Value)
        End Set
    End Property

    ''' <summary>
    ''' Same value as Weight without a setter, so the grid shows it as read-only when the licence
    ''' check in the constructor fails.
    ''' </summary>
    <DisplayNameAttributeLocalizer(SegmentAttachmentDefResourceStrings.WeightDisplayName),
    System.ComponentModel.Description(SegmentAttachmentDefResourceStrings.WeightDescription),
    CategoryAttributeLocalizer(SegmentAttachmentDefResourceStrings.SegmentAttachmentCategory)>
    Public ReadOnly Property ReadOnly_Weight() As Double
        Get
            Return m_Parent.GetAttachment(Index).Weight
        End Get
    End Property


End Class
