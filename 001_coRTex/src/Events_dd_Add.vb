' Supplies property-grid support for event definitions: an editor factory for script properties,
' threshold and user event definitions, and a type converter listing event names. The definitions
' read and write their properties through EVaRT_dll_Declarations, keyed by the event index
' m_Index. Each constructor fixes the display order of properties and chooses between
' EnabledForLive and ReadOnly_EnabledForLive according to GlobalScope.IsBioFeedTrakLicensed.
Option Explicit On
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Friend Class EventScriptPropertyEditor
    Inherits PropertyValueEditor
    Public Sub New()
    End Sub

    Public Overrides Function CreateEditor( _
    ByVal propertyDescriptor As PropertyDescriptor, _
    ByVal targetObject As Object) _
    As IPropertyValueEditor
        ' Creates a new editor control on each call; the descriptor and target object are not
        ' used.
        Return (New EventScriptPropertyEditorControl)
    End Function
End Class

''' <summary>
''' These are resource keys handed to DisplayNameAttributeLocalizer, not the displayed text.
''' </summary>
Public Class ThresholdEventDefResourceStrings
    Public Const EventTriggerDisplayName As String = "strEventTrigger"
    Public Const ThresholdDisplayName As String = "strThreshold"
    Public Const DataVariableDisplayName As String = "strDataVariable"
End Class
Friend Class ThresholdEventDef
    Inherits EventDef
    Implements TypedDef

    Public Enum ValueTrigger
        ABOVE
        BELOW
        BOTH
    End Enum

    <DisplayNameAttributeLocalizer(ThresholdEventDefResourceStrings.EventTriggerDisplayName)> _
    Public Property Trigger() As ValueTrigger
        Get
            Dim value As Object = Nothing
            ' The property is fetched by its string key and comes back as Object, then is cast to
            ' the enum; the key must match the one the setter writes.
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "Trigger", value)
            Return CType(value, ValueTrigger)
        End Get
        Set(ByVal newValue As ValueTrigger)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "Trigger", newValue)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(ThresholdEventDefResourceStrings.ThresholdDisplayName)> _
    Public Property Threshold() As Single
        Get
            Dim value As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "Threshold", value)
            ' CSng converts the returned Object; the getter and setter share the key "Threshold".
            Return CSng(value)
        End Get
        Set(ByVal newValue As Single)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "Threshold", newValue)
        End Set
    End Property

    <DisplayNameAttributeLocalizer(ThresholdEventDefResourceStrings.DataVariableDisplayName), _
     MergableProperty(False)> _
    Public Property Variable() As String
        Get
            ' The getter gets a handle to the event's data variable and has its ID written into a
            ' 1024-character buffer.
            Dim tempString As System.Text.StringBuilder = New System.Text.StringBuilder(1024)
            Dim var As IntPtr = EVaRT_dll_Declarations.Events_GetThresholdEventDataVariableHandle(m_Index)
            EVaRT_dll_Declarations.DataVariable_GetID(var, tempString)
            Return tempString.ToString
        End Get
        Set(ByVal newValue As String)
        End Set
    End Property

    ''' <summary>
    ''' Constant type tag for threshold events, exposed through TypedDef.
    ''' </summary>
    Public ReadOnly Property TypeString() As String Implements TypedDef.TypeString
        Get
            Return "Threshold"
        End Get
    End Property
    Public Sub New(ByVal iIndex As Integer)
        MyBase.New(iIndex)
        If GlobalScope.IsBioFeedTrakLicensed() Then
            ' The names give the order of rows in the grid; only the live-enable entry differs
            ' between the two branches.
            SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "Trigger", "Threshold", "Variable", "Script", "EnabledForLive", "EnabledForPost"})
        Else
            SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "Trigger", "Threshold", "Variable", "Script", "ReadOnly_EnabledForLive", "EnabledForPost"})
        End If
    End Sub
End Class

Friend Class UserEventDef
    Inherits EventDef
    Implements TypedDef

    Public ReadOnly Property TypeString() As String Implements TypedDef.TypeString
        Get
            ' Constant type tag for user events.
            Return "User"
        End Get
    End Property

    Public Sub New(ByVal iIndex As Integer)
        MyBase.New(iIndex)
        If GlobalScope.IsBioFeedTrakLicensed() Then
            ' Same order as the threshold definition, minus Trigger, Threshold and Variable.
            SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "Script", "EnabledForLive", "EnabledForPost"})
        Else
            SetPropertyOrder(New String() {"EditableName", "Description", "MarkerSet", "EditableColor", "Script", "ReadOnly_EnabledForLive", "EnabledForPost"})
        End If
    End Sub
End Class

Friend Class EventListTypeConverter
    Inherits StandardValuesTypeConverter(Of String)

    Protected Overrides Sub GenerateValuesList()
        ' The list is rebuilt from scratch on each call. "NONE" comes first, so event i sits at
        ' position i+1, and with no events the list holds only "NONE".
        m_List.Clear()
        Dim iNumberOfEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        m_List.Add("NONE")
        For iEvent As Integer = 0 To iNumberOfEvents - 1
            Dim stemp As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(iEvent, "Name", stemp)
            m_List.Add(CStr(stemp))
        Next
    End Sub
End Class
