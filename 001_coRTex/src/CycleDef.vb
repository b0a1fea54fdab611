' Presents one cycle as an editable object whose properties are read and written live through
' Events_GetCycleProperty and Events_SetCycleProperty, keyed by the cycle index and a property
' name; no values are kept locally. Option Compare Text makes string comparisons here
' case-insensitive, which matters for the "NONE" checks in the event setters.
' CycleListTypeConverter builds a pick list of cycles over the same index range, 0 to
' Events_GetNumberOfCycles - 1. It uses each cycle's name as its ID, with a leading "NONE" entry
' whose ID is the empty string.
Option Compare Text
Imports System.ComponentModel
Friend Class CycleDef
    Inherits BFTDef
    Implements RenameableDef
    Implements ColoredDef
    Implements TypedDef

    ''' <summary>
    ''' Exposes m_Index, the key every property call below passes to pick out this cycle.
    ''' </summary>
    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index
        End Get
    End Property

    Sub New(ByVal iCycle As Integer)
        MyBase.New(iCycle)

        ' Entries must match the property names exactly; the list fixes the order in which they
        ' are presented.
        SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "StartEvent", "EndEvent"})
    End Sub

    ''' <summary>
    ''' Left empty because every getter fetches the current value on each read.
    ''' </summary>
    Overrides Sub GetValues()
    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 19
        End Get
    End Property

    ''' <summary>
    ''' Always reports unselected and ignores writes.
    ''' </summary>
    Public Overrides Property Selected() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides ReadOnly Property Name() As String
        Get
            Dim pValue As Object = Nothing
            ' The value comes back as an Object, and CStr converts it for the caller.
            Events_GetCycleProperty(m_Index, "Name", pValue)

            Return CStr(pValue)
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strName")> _
    Public Property EditableName() As String Implements RenameableDef.EditableName
        Get
            Return Name
        End Get
        Set(ByVal value As String)
            Events_SetCycleProperty(m_Index, "Name", value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Dim pValue As Object = Nothing
            Events_GetCycleProperty(m_Index, "Description", pValue)

            Return CStr(pValue)
        End Get
        Set(ByVal value As String)
            Events_SetCycleProperty(m_Index, "Description", value)
        End Set
    End Property

    Public Overrides Property MarkerSet() As String
        Get
            Dim pValue As Object = Nothing
            Events_GetCycleProperty(m_Index, "MarkerSet", pValue)

            Return CStr(pValue)
        End Get
        Set(ByVal value As String)
            Events_SetCycleProperty(m_Index, "MarkerSet", value)
        End Set
    End Property

#Region "ColoredDef Implementation"
    Public ReadOnly Property Color() As System.Drawing.Color Implements ColoredDef.Color
        Get
            ' Each channel is fetched separately, and the result is always fully opaque; stored
            ' values 255, 128 and 0 give FromArgb(255, 255, 128, 0).
            Dim iR As Object = Nothing
            Dim iG As Object = Nothing
            Dim iB As Object = Nothing
            Events_GetCycleProperty(m_Index, "ColorR", iR)
            Events_GetCycleProperty(m_Index, "ColorG", iG)
            Events_GetCycleProperty(m_Index, "ColorB", iB)
            Return Drawing.Color.FromArgb(255, CInt(iR), CInt(iG), CInt(iB))
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strColor")> _
    Public Property EditableColor() As Drawing.Color
        Get
            Return Color
        End Get
        Set(ByVal value As Drawing.Color)
            ' Writes the same ColorR, ColorG and ColorB keys the Color getter reads; the alpha of
            ' the assigned colour is not stored.
            Events_SetCycleProperty(m_Index, "ColorR", value.R)
            Events_SetCycleProperty(m_Index, "ColorG", value.G)
            Events_SetCycleProperty(m_Index, "ColorB", value.B)
        End Set
    End Property
#End Region

    <DisplayNameAttributeLocalizer("strStartEvent")> _
        <TypeConverter(GetType(EventListTypeConverter))> _
        Public Property StartEvent() As String
        Get
            Dim pValue As Object = Nothing
            Events_GetCycleProperty(m_Index, "StartEvent", pValue)

            Return CStr(pValue)
        End Get
        Set(ByVal value As String)
            ' Maps the "NONE" choice to an empty string before storing; under Option Compare Text,
            ' "none" or "None" match too.
            If value = "NONE" Then
                value = ""
            End If
            Events_SetCycleProperty(m_Index, "StartEvent", value)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strEndEvent")> _
        <TypeConverter(GetType(EventListTypeConverter))> _
        Public Property EndEvent() As String
        Get
            Dim pValue As Object = Nothing
            Events_GetCycleProperty(m_Index, "EndEvent", pValue)

            Return CStr(pValue)
        End Get
        Set(ByVal value As String)
            ' Same "NONE"-to-empty mapping as StartEvent.
            If value = "NONE" Then
                value = ""
            End If
            Events_SetCycleProperty(m_Index, "EndEvent", value)
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' Returns the live name, so a list showing this object shows the cycle's current name.
        Return Name
    End Function


#Region "TypedDef Implementation"
    Public ReadOnly Property TypeString() As String Implements TypedDef.TypeString
        Get
            Return "Cycle"
        End Get
    End Property

#End Region

End Class

Friend Class CycleListTypeConverter
    Inherits MenuItemWithIDConverter(Of String)

    Public Sub New()
        m_bGetStandardValuesEveryTime = True

    End Sub

    Protected Overrides Sub FilloutMenuOptions()

        Dim i As Integer = 0

        Dim iMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        'Get the number of Cycles
        Dim iCycles As Integer = Events_GetNumberOfCycles()

        ' ReDim takes an upper bound, so this makes iCycles + 1 entries: slot 0 for "NONE" and
        ' slots 1 to iCycles for cycles 0 to iCycles - 1. Two cycles "A" and "B" give NONE, A, B;
        ' with no cycles only NONE remains.
        ReDim m_MenuOptions(iCycles)

        m_MenuOptions(i).strLabel = "NONE"
        m_MenuOptions(i).ID = ""
        i += 1


        For iCycle As Integer = 0 To iCycles - 1

            Dim pValue As Object = Nothing
            Events_GetCycleProperty(iCycle, "Name", pValue)

            m_MenuOptions(i).strLabel = CStr(pValue)
            ' The ID is the cycle name itself, so the chosen value is a name, the same form
            ' CycleDef's MarkerSet and event properties store as strings.
            m_MenuOptions(i).ID = m_MenuOptions(i).strLabel

            i += 1

        Next

        ' The default is the NONE entry, whose ID is the empty string.
        m_DefaultOption = m_MenuOptions(0)

    End Sub


    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        ' Returning True reports that a standard value list, the one FilloutMenuOptions builds, is
        ' available.
        Return True
    End Function

End Class
