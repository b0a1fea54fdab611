' Exposes one event held in the native events store, identified by its index, as an object that
' can be edited in a property grid. Every property reads or writes the store directly through
' Events_GetEventProperty and Events_SetEventProperty, keyed by a property name string, so the
' class caches no event values. The shared factory chooses the concrete subclass from the event
' type the store reports. The constructor then fixes the display order of the properties, and that
' order depends on the license check.
Imports System.ComponentModel

Friend MustInherit Class EventDef
    Inherits BFTDef
    Implements ColoredDef
    Implements RenameableDef
    ''' <summary>
    ''' Returns Nothing for any event type other than User, Threshold or Gait, so callers must check
    ''' the result. For a Gait event, the factory also reads the gait type from the store and passes
    ''' it to the constructor.
    ''' </summary>
    Public Shared Function MakeEventDef(ByVal iEvent As Integer) As EventDef
        Select Case EVaRT_dll_Declarations.Events_GetEventType(iEvent)
            Case DataTypes.EventType.User
                Return New UserEventDef(iEvent)

            Case DataTypes.EventType.Threshold
                Return New ThresholdEventDef(iEvent)

            Case DataTypes.EventType.Gait
                Return New GaitEventDef(iEvent, EVaRT_dll_Declarations.Events_GetEventGaitType(iEvent))

            Case Else
                Return Nothing

        End Select
    End Function
    Sub New(ByVal Index As Integer)
        MyBase.New(Index)
        SetEventPropertyOrder()
    End Sub


    ''' <summary>
    ''' Without the license, the list names ReadOnly_EnabledForLive instead of EnabledForLive. The
    ''' grid then shows the live flag but cannot change it, while EnabledForPost stays editable in
    ''' both cases.
    ''' </summary>
    Private Sub SetEventPropertyOrder()
        If Not IsBioFeedTrakLicensed() Then
            SetPropertyOrder(New String() {"MarkerSet", _
                                           "EditableName", _
                                           "Description", _
                                           "EditableColor", _
                                           "Script", _
                                           "ReadOnly_EnabledForLive", _
                                           "EnabledForPost"})
        Else
            SetPropertyOrder(New String() {"MarkerSet", _
                                           "EditableName", _
                                           "Description", _
                                           "EditableColor", _
                                           "Script", _
                                           "EnabledForLive", _
                                           "EnabledForPost"})
        End If
    End Sub


    ''' <summary>
    ''' Left empty because no values are loaded in advance: each getter queries the store on every
    ''' access.
    ''' </summary>
    Public Overrides Sub GetValues()
    End Sub

    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index
        End Get
    End Property

    Public Overrides ReadOnly Property Name() As String
        Get
            'Name
            Dim value As Object = Nothing
            ' The store returns the value as an Object, which is converted to String when it is
            ' returned.
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "Name", value)
            Return value
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strName")>
    Public Property EditableName() As String Implements RenameableDef.EditableName
        Get
            Return Name
        End Get
        Set(ByVal value As String)
            ' changes the name of an event
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "Name", value)
        End Set
    End Property
    <DisplayNameAttributeLocalizer("strDescription")>
    Public Property Description() As String
        Get
            'Description
            Dim value As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "Description", value)
            Return value
        End Get
        Set(ByVal Value As String)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "Description", Value)
        End Set
    End Property

    Public Overrides Property MarkerSet() As String
        Get
            ' MarkerSet
            Dim value As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "MarkerSet", value)
            Return value
        End Get
        Set(ByVal value As String)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "MarkerSet", value)
        End Set
    End Property

    Public Overrides Property Selected() As Boolean
        Get
            Dim iEvent As Integer
            Dim iResultType As Integer

            ' The store reports a single current selection, so this event counts as selected only
            ' when its index equals that one. The result type is not used here.
            EVaRT_dll_Declarations.Events_GetEventSelection(iEvent, iResultType)
            Return (m_Index = iEvent)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Selecting this event replaces whatever selection the store held before.
                EVaRT_dll_Declarations.Events_SetEventSelection(m_Index, -1)
            Else
                ' Clears the store's selection only if this event holds it, so deselecting an
                ' event that is not selected leaves another event's selection intact.
                If Selected Then
                    EVaRT_dll_Declarations.Events_SetEventSelection(-1, -1)
                End If
            End If
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strEnabledForLiveMode")>
    Public Property EnabledForLive() As Boolean
        Get
            Dim value As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "EnabledInLive", value)
            Return value
        End Get
        Set(ByVal value As Boolean)
            ' In VB, CInt(True) is -1 and CInt(False) is 0, so the store receives -1 or 0, not 1
            ' or 0.
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "EnabledInLive", CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Uses the same display name as EnabledForLive, so the grid label is the same whichever of the
    ''' two the property order lists.
    ''' </summary>
    <DisplayNameAttributeLocalizer("strEnabledForLiveMode")>
    Public ReadOnly Property ReadOnly_EnabledForLive() As Boolean
        Get
            Return EnabledForLive
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strEnabledForPostProcessing")>
    Public Property EnabledForPost() As Boolean
        Get
            Dim value As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "EnabledInPost", value)
            Return value
        End Get
        Set(ByVal value As Boolean)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "EnabledInPost", CInt(value))
        End Set
    End Property

    Public Overrides ReadOnly Property EnabledForLive_String() As String
        Get
            Return EnabledForLive.ToString()
        End Get
    End Property

    Public Overrides ReadOnly Property EnabledForPost_String() As String
        Get
            Return EnabledForPost.ToString()
        End Get
    End Property

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 17
        End Get
    End Property


    Public ReadOnly Property Color() As System.Drawing.Color Implements ColoredDef.Color
        Get
            Dim r As Object = Nothing, g As Object = Nothing, b As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "ColorR", r)
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "ColorG", g)
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "ColorB", b)
            ' Alpha is fixed at 255, so the colour is always opaque. For example, stored channels
            ' 255, 0 and 0 give opaque red.
            Return System.Drawing.Color.FromArgb(255, r, g, b)
        End Get
    End Property

    <DisplayNameAttributeLocalizer("strColor")>
    Public Property EditableColor() As System.Drawing.Color
        Get
            Return Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' Writes each channel with a separate call, and the alpha of the given colour is not
            ' stored.
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "ColorR", value.R)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "ColorG", value.G)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "ColorB", value.B)
        End Set
    End Property

    <DisplayNameAttributeLocalizer("strEventScript")>
    <System.ComponentModel.MergableProperty(False)>
    Public Property Script() As String
        Get
            Dim value As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(m_Index, "Script", value)
            ' Assigning to Script inside its own getter sets the implicit return value; it does
            ' not call the setter.
            Script = value
            ' The path is converted in two steps, path symbols first and then a relative path. The
            ' setter applies only the first step before storing.
            Script = InsertPathSymbols(Script)
            Script = MakeRelative(Script)
            Return Script
        End Get
        Set(ByVal value As String)
            value = InsertPathSymbols(value)
            EVaRT_dll_Declarations.Events_SetEventProperty(m_Index, "Script", value)
        End Set
    End Property
    ''' <summary>
    ''' Lists and combo boxes show the event's current name from the store.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
