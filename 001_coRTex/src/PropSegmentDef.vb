' Presents one model segment, found by index, as a property-grid object whose name is read from
' the model on each access; index -1 stands for a global entry named "GLOBAL".
Imports System.ComponentModel

Public Class PropSegmentDefResourceStrings

    Public Const GeneralCategory As String = "strGeneral"

    Public Const IndexDisplayName As String = "strIndex"
    Public Const IndexDescription As String = "strSegmentIndex"

    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strSegmentName"

End Class

Friend Class PropSegmentDef
    Inherits Def


    Private m_Index As Integer
    Private m_iParentSegment As Integer

    ''' <summary>
    ''' Puts Name first in the grid; GetValues is empty here, so nothing is cached and every
    ''' property reads through at display time.
    ''' </summary>
    Public Sub New(ByVal index As Integer)
        m_Index = index
        SetPropertyOrder(New String() {"Name"})
        GetValues()
    End Sub

    Public Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 22
        End Get
    End Property

    Public Overrides Function IsType(ByVal iType As Integer) As Boolean
        Return (iType = 22)
    End Function

    ''' <summary>
    ''' Selection is held by the segment functions, not by this object; any nonzero result counts as
    ''' selected.
    ''' </summary>
    Public Overrides Property Selected() As Boolean
        Get
            Return Segment_IsSelected(Me.Index) <> 0
        End Get
        Set(ByVal Value As Boolean)
            Segment_SetSelected(Me.Index, Value)
        End Set
    End Property


    <MergableProperty(False),
    DisplayNameAttributeLocalizer(PropSegmentDefResourceStrings.NameDisplayName),
    DescriptionAttributeLocalizer(PropSegmentDefResourceStrings.NameDescription),
    CategoryAttributeLocalizer(PropSegmentDefResourceStrings.GeneralCategory)> _
    Public Overrides ReadOnly Property Name() As String
        Get
            ' -1 returns before ModelControl_GetSegmentName is called, so no lookup runs for the
            ' global entry.
            If Me.Index = -1 Then
                Return "GLOBAL"
            Else
                ' Def.m_sbNameSpace is one buffer shared through Def, so its text is turned into a
                ' String right away, before another name lookup can overwrite it.
                ModelControl_GetSegmentName(Me.Index, Def.m_sbNameSpace)
                Return Def.m_sbNameSpace.ToString()
            End If
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(PropSegmentDefResourceStrings.IndexDisplayName),
    DescriptionAttributeLocalizer(PropSegmentDefResourceStrings.IndexDescription),
    CategoryAttributeLocalizer(PropSegmentDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index
        End Get
    End Property

    ''' <summary>
    ''' Carries the same display-name and description keys as Index, so both appear under the same
    ''' label; this one adds 1, so segment 0 shows as 1.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(PropSegmentDefResourceStrings.IndexDisplayName),
    DescriptionAttributeLocalizer(PropSegmentDefResourceStrings.IndexDescription),
    CategoryAttributeLocalizer(PropSegmentDefResourceStrings.GeneralCategory)> _
   Public ReadOnly Property OneBasedIndex As Integer
        Get
            Return Index + 1
        End Get
    End Property

End Class
