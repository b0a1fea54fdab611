' Wraps application actions as tasks that each hold a single typed callback, so that one Perform
' call can run any of them with a string, an integer, two integers, a boolean, a string plus an
' integer or boolean, or no argument. Each constructor stores one delegate, a short description, a
' menu category and a program mode. Constructors other than the no-argument one also read
' ParameterName attributes from the callback's target method, so callers can label the arguments.
' Perform asks the base class whether the given mode is valid, then picks the one non-null
' delegate in a fixed order and passes it the matching arguments. GetDelegateType walks the same
' order to report which argument shape a task expects. The shared fields at the end build the
' whole task catalogue once, when the type's shared state is initialized.
Option Compare Text
Imports System.Reflection
Imports coRTex.Ptgrey
Imports coRTex.Paths
''' <summary>
''' Inherits HotKeyTask but hands the base constructor Nothing as its action and MODE_ANY as its
''' mode, so the real callback and the caller's mode live in this class's own fields.
''' </summary>
Friend Class WorkflowTask : Inherits HotKeyTask
    Protected m_boolParam As Boolean = False
    Protected m_intParam As Integer = -1
    Protected m_stringParam As String = ""
    ''' <summary>
    ''' Starts True and is exposed through HasParameters; the integer constructors assign True
    ''' again.
    ''' </summary>
    Protected m_hasParameters As Boolean = True
    ''' <summary>
    ''' Initialized to an empty list so the no-argument constructor, which never scans attributes,
    ''' still exposes an empty list rather than Nothing through Paramater.
    ''' </summary>
    Protected m_parameter As New List(Of ParameterName)

    'Overload constructors allow you to specify the type of parameters for the tool...
    Public Sub New(parameterizedAction As ParameterizedActionNone, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer)
        ' Every constructor passes briefDesc and cat to the base as well as storing them here, but
        ' the base always receives MODE_ANY whatever progMode the caller gave.
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionNone = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
    End Sub

    ''' <summary>
    ''' One delegate type per supported argument shape; Perform and GetDelegateType each test these
    ''' seven shapes and no others.
    ''' </summary>
    Public Delegate Sub ParameterizedActionNone()
    Public Delegate Sub ParameterizedActionBoolean(ByVal param As Boolean)
    Public Delegate Sub ParameterizedActionInteger(ByVal param As Integer)
    Public Delegate Sub ParameterizedActionIntegerInteger(ByVal paramInt As Integer, ByVal p1 As Integer)
    Public Delegate Sub ParameterizedActionString(ByVal param As String)
    Public Delegate Sub ParameterizedActionStringBoolean(ByVal paramString As String, ByVal paramBool As Boolean)
    Public Delegate Sub ParameterizedActionStringInteger(ByVal paramString As String, ByVal paramInt As Integer)

    ''' <summary>
    ''' Holds the same description text that is also given to the base constructor.
    ''' </summary>
    Friend m_strBriefDesc As String
    ''' <summary>
    ''' Each constructor assigns exactly one of these seven delegate fields and leaves the rest
    ''' Nothing, which is how Perform and GetDelegateType tell the argument shape apart.
    ''' </summary>
    Dim m_parameterizedActionNone As ParameterizedActionNone
    Dim m_parameterizedActionBoolean As ParameterizedActionBoolean
    Dim m_parameterizedActionInteger As ParameterizedActionInteger
    Dim m_parameterizedActionString As ParameterizedActionString
    Dim m_parameterizedActionStringInteger As ParameterizedActionStringInteger
    Dim m_parameterizedActionStringBoolean As ParameterizedActionStringBoolean
    Dim m_parameterizedActionIntegerInteger As ParameterizedActionIntegerInteger
    ''' <summary>
    ''' The menu item the task is grouped under, such as CAT_REC_CONT or CAT_3D_SHOW in the shared
    ''' fields below.
    ''' </summary>
    Friend m_category As ToolStripMenuItem
    ''' <summary>
    ''' The mode the caller asked for, e.g. MODE_REAL for the recording-control tasks, kept here
    ''' because the base was given MODE_ANY.
    ''' </summary>
    Friend m_validMode As Integer


    ''' <summary>
    ''' Boolean form; after storing the callback it reads ParameterName attributes from the
    ''' callback's method so the argument can be labelled.
    ''' </summary>
    Public Sub New(parameterizedAction As ParameterizedActionBoolean, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer)
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionBoolean = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
        ' GetMethodInfo returns the method the delegate wraps; for the shared tasks this is the
        ' Action_ routine named in AddressOf.
        GetParameterAttributes(parameterizedAction.GetMethodInfo())
    End Sub

    ''' <summary>
    ''' Single-integer form; the optional myList is stored in ItemCollection for callers that offer
    ''' named choices, and omitting it leaves ItemCollection as Nothing.
    ''' </summary>
    Public Sub New(parameterizedAction As ParameterizedActionInteger, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer, Optional ByVal myList As String() = Nothing)
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionInteger = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
        m_hasParameters = True
        ItemCollection = myList
        GetParameterAttributes(parameterizedAction.GetMethodInfo())
    End Sub

    ''' <summary>
    ''' Single-string form with the same optional choice list as the integer form.
    ''' </summary>
    Public Sub New(parameterizedAction As ParameterizedActionString, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer, Optional ByVal myList As String() = Nothing)
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionString = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
        ItemCollection = myList
        GetParameterAttributes(parameterizedAction.GetMethodInfo())
    End Sub

    ''' <summary>
    ''' Two-integer form; the optional list is stored the same way, for example Actions.SegmentList
    ''' for the segment offset tasks.
    ''' </summary>
    Public Sub New(parameterizedAction As ParameterizedActionIntegerInteger, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer, Optional ByVal myList As String() = Nothing)
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionIntegerInteger = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
        m_hasParameters = True
        ItemCollection = myList
        GetParameterAttributes(parameterizedAction.GetMethodInfo())
    End Sub

    ''' <summary>
    ''' String-plus-integer form; it takes no choice list, so ItemCollection stays Nothing, and none
    ''' of the shared tasks below use this shape.
    ''' </summary>
    Public Sub New(parameterizedAction As ParameterizedActionStringInteger, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer)
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionStringInteger = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
        GetParameterAttributes(parameterizedAction.GetMethodInfo())
    End Sub

    ''' <summary>
    ''' String-plus-boolean form, also without a choice list; PackageCapture is the shared task
    ''' built with it.
    ''' </summary>
    Public Sub New(parameterizedAction As ParameterizedActionStringBoolean, ByVal briefDesc As String, ByVal cat As ToolStripMenuItem, ByVal progMode As Integer)
        MyBase.New(Nothing, briefDesc, cat, MODE_ANY, True)
        m_parameterizedActionStringBoolean = parameterizedAction
        m_strBriefDesc = briefDesc
        m_category = cat
        m_validMode = progMode
        GetParameterAttributes(parameterizedAction.GetMethodInfo())
    End Sub

    ''' <summary>
    ''' Replaces m_parameter with a fresh list holding every custom attribute of the target method,
    ''' in the order reflection returns them. Each attribute is converted to ParameterName on
    ''' assignment, so the target method is expected to carry only ParameterName attributes. An
    ''' attribute that cannot convert throws during construction; for a shared field that surfaces
    ''' as a type initialization failure.
    ''' </summary>
    Private Sub GetParameterAttributes(method As MethodInfo)
        m_parameter = New List(Of ParameterName)
        ' This overload of Attribute.GetCustomAttributes also returns attributes inherited from
        ' base declarations of the method.
        Dim attrs() As Attribute = Attribute.GetCustomAttributes(method)
        For Each attr As Attribute In attrs
            Dim name_attr As ParameterName = attr
            m_parameter.Add(name_attr)
        Next
    End Sub

    ''' <summary>
    ''' Returns m_hasParameters; none of the constructors here set it False, so every task built by
    ''' this class reports True.
    ''' </summary>
    Public ReadOnly Property HasParameters As Boolean
        Get
            Return m_hasParameters
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list itself, not a copy, so changes made by a caller show up on the task;
    ''' it is empty for no-argument tasks.
    ''' </summary>
    Public ReadOnly Property Paramater As List(Of ParameterName)
        Get
            Return m_parameter
        End Get
    End Property

    ''' <summary>
    ''' Default Nothing; only the integer, two-integer and string constructors assign it, from their
    ''' optional myList argument.
    ''' </summary>
    Public Property ItemCollection As String() = Nothing

    ''' <summary>
    ''' Returns the base ModeIsValid result for progMode whether or not a callback actually ran, and
    ''' runs a callback only when that result is True. Arguments the stored delegate does not take
    ''' are ignored, and omitted ones arrive as Nothing, 0, 0 and False.
    ''' </summary>
    Public Overloads Overrides Function Perform(ByVal progMode As Integer, Optional ByVal strparam As String = Nothing, Optional ByVal intparam As Integer = 0, Optional ByVal intparam1 As Integer = 0, Optional ByVal boolparam As Boolean = False) As Boolean
        ' The mode check sits outside the Try, so an exception from it is not caught by the
        ' handler below.
        Dim bReturn = ModeIsValid(progMode)
        Try
            If bReturn Then
                ' The branches test the delegate fields in a fixed order. Because a constructor
                ' sets only one of them, at most one callback runs per call. The order must stay
                ' the same as in GetDelegateType.
                If m_parameterizedActionStringInteger IsNot Nothing Then
                    ' VB compares a String with Nothing as if Nothing were the empty string, and
                    ' an Integer with Nothing as if it were 0. So this needs a non-empty strparam
                    ' and a non-zero intparam: ("Trial1", 3) invokes the callback, while
                    ' ("Trial1", 0) or ("", 3) invokes nothing and still returns the mode result.
                    If strparam <> Nothing AndAlso intparam <> Nothing Then
                        Me.m_parameterizedActionStringInteger.Invoke(strparam, intparam)
                    End If

                ElseIf m_parameterizedActionStringBoolean IsNot Nothing Then
                    ' Only the string is checked; boolparam is passed through as given, so False
                    ' reaches the callback as a real value.
                    If strparam <> Nothing Then
                        Me.m_parameterizedActionStringBoolean.Invoke(strparam, boolparam)
                    End If
                ElseIf m_parameterizedActionIntegerInteger IsNot Nothing Then
                    ' There is no guard here, so both integers go through as given, including the
                    ' default 0 when the caller omits them.
                    Me.m_parameterizedActionIntegerInteger.Invoke(intparam, intparam1)
                ElseIf m_parameterizedActionString IsNot Nothing Then
                    ' An omitted or empty string skips the call silently, and Perform still
                    ' returns the mode result.
                    If strparam <> Nothing Then
                        Me.m_parameterizedActionString.Invoke(strparam)
                    End If
                ElseIf m_parameterizedActionInteger IsNot Nothing Then
                    ' Integer and boolean callbacks run even when the argument was omitted,
                    ' receiving the defaults 0 and False.
                    Me.m_parameterizedActionInteger.Invoke(intparam)
                ElseIf m_parameterizedActionBoolean IsNot Nothing Then
                    Me.m_parameterizedActionBoolean.Invoke(boolparam)
                ElseIf m_parameterizedActionNone IsNot Nothing Then
                    Me.m_parameterizedActionNone.Invoke()
                End If
            End If
        Catch ex As ArgumentNullException
            ' Only ArgumentNullException raised by a callback is caught and written to the
            ' console, and Perform then returns normally; any other exception propagates to the
            ' caller.
            Console.Write(ex.ToString())
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Reports the runtime type of the stored delegate so a caller can tell which arguments Perform
    ''' needs, e.g. ParameterizedActionBoolean for SetTrackingEnabled or
    ''' ParameterizedActionIntegerInteger for SetSegmentXOffset. Returns Nothing only when no
    ''' delegate field is set, as with a no-argument task built with Nothing as its action.
    ''' </summary>
    Public Function GetDelegateType() As Type
        ' Same test order as Perform, so both methods agree on the shape they pick.
        If m_parameterizedActionStringInteger IsNot Nothing Then
            Return m_parameterizedActionStringInteger.GetType()
        ElseIf m_parameterizedActionStringBoolean IsNot Nothing Then
            Return m_parameterizedActionStringBoolean.GetType()
        ElseIf m_parameterizedActionIntegerInteger IsNot Nothing Then
            Return m_parameterizedActionIntegerInteger.GetType()
        ElseIf m_parameterizedActionString IsNot Nothing Then
            Return m_parameterizedActionString.GetType()
        ElseIf m_parameterizedActionInteger IsNot Nothing Then
            Return m_parameterizedActionInteger.GetType()
        ElseIf m_parameterizedActionBoolean IsNot Nothing Then
            Return m_parameterizedActionBoolean.GetType()
        ElseIf m_parameterizedActionNone IsNot Nothing Then
            Return m_parameterizedActionNone.GetType()
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Shared tasks are created in textual order when the class's shared fields are initialized.
    ''' Each description is read from My.Resources at that moment, so it is in whatever UI culture
    ''' is current then.
    ''' </summary>
    Public Shared PauseWorkflow As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PauseWorkflow), My.Resources.Resources.strPauseWorkflow, CAT_POP_TOOLS, MODE_ANY)
    Public Shared NewSession As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_NewSession), My.Resources.Resources.strNewSession, CAT_POP_TOOLS, MODE_ANY)
    ''' <summary>
    ''' PackageCapturePopup and PopupPackageCapture wrap the same Action_PopupPackageCapture, but
    ''' they sit in different categories, CAT_POST and CAT_FILEMENU, with different description
    ''' strings.
    ''' </summary>
    Public Shared PackageCapturePopup As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PopupPackageCapture), My.Resources.Resources.strPackageCaptureDialog, CAT_POST, MODE_ANY)

    ''' <summary>
    ''' Two-integer task whose choice list comes from Actions.BioFeedEvents; SetEventOnCurrentFrame
    ''' below uses the same list but takes a single integer.
    ''' </summary>
    Public Shared SetEventOnFrame As WorkflowTask = New WorkflowTask(New ParameterizedActionIntegerInteger(AddressOf Action_SetEventOnFrame), My.Resources.Resources.strSetEventOnFrame, CAT_BIOFEEDTRAK, MODE_ANY, Actions.BioFeedEvents)
    Public Shared SetEventOnCurrentFrame As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetEventOnCurrentFrame), My.Resources.Resources.strSetEventOnCurrentFrame, CAT_BIOFEEDTRAK, MODE_ANY, Actions.BioFeedEvents)
    Public Shared AutoDiscoverAllEvents As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_AutoDiscoverAllEvents), My.Resources.Resources.strAutoDiscoverAllEvents, CAT_BIOFEEDTRAK, MODE_ANY)
    ''' <summary>
    ''' AutoZeroForcePlates takes no argument, while ZeroForcePlateWithOption takes an integer with
    ''' a choice list from Actions.ForcePlateZeroingOptions.
    ''' </summary>
    Public Shared AutoZeroForcePlates As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ZeroForcePlates), My.Resources.Resources.strAutoZeroForcePlates, CAT_FORCEPLATE_TOOLS, MODE_ANY)

    Public Shared ZeroForcePlateWithOption As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_ZeroForcePlateWithOption), My.Resources.Resources.strZeroForcePlatewithOption, CAT_FORCEPLATE_TOOLS, MODE_ANY, Actions.ForcePlateZeroingOptions)
    ''' <summary>
    ''' SetPanelLayout offers a choice list, but SelectPane takes a bare integer with ItemCollection
    ''' left Nothing; an omitted index reaches the callback as 0.
    ''' </summary>
    Public Shared SetPanelLayout As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetPaneLayout), My.Resources.Resources.strSetPaneLayout, CAT_GRAPHICS_CONT, MODE_ANY, Actions.DataViewLayoutOptions)
    Public Shared SelectPane As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SelectPane), My.Resources.Resources.strSelectPaneByIndex, CAT_GRAPHICS_CONT, MODE_ANY)

    ''' <summary>
    ''' The recording-control tasks are registered with MODE_REAL, while most other groups use
    ''' MODE_ANY; the mode is stored in m_validMode, not passed to the base.
    ''' </summary>
    Public Shared SetCaptureName As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_SetCaptureName), My.Resources.Resources.strSetNameofCapture, CAT_REC_CONT, MODE_REAL)
    Public Shared SetRecordDuration As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetDuration), My.Resources.Resources.strSetDurationofCapture, CAT_REC_CONT, MODE_REAL)
    ''' <summary>
    ''' Boolean toggles: Perform passes boolparam straight through, so an omitted argument turns the
    ''' setting off.
    ''' </summary>
    Public Shared SetTrackingEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetTrackingEnabled), My.Resources.Resources.strSetTrackingEnabled, CAT_REC_CONT, MODE_REAL)
    Public Shared SetIdentifyingEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetIdentifyingEnabled), My.Resources.Resources.strSetIdentifyingEnabled, CAT_REC_CONT, MODE_REAL)
    Public Shared SetCalcSkeletonEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSkeletonEnabled), My.Resources.Resources.strSetSkeletonCalcEnabled, CAT_REC_CONT, MODE_REAL)
    Public Shared SetDetectEventsEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetDetectEventsEnabled), My.Resources.Resources.strSetDetectEventsEnabled, CAT_REC_CONT, MODE_REAL)
    Public Shared SetUseVMFill As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetUseVMFill), My.Resources.Resources.strSetJoinVirtualEnabled, CAT_REC_CONT, MODE_REAL)
    ''' <summary>
    ''' One boolean task per saved data type, all in CAT_REC_CONT with MODE_REAL, each bound to its
    ''' own Action_SetSave_ routine.
    ''' </summary>
    Public Shared SetSaveANB As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_ANB), My.Resources.Resources.strSaveAnalogDataANBfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveAVI As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_AVI), My.Resources.Resources.strSaveVideoDataAVIfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveCGV As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_CGV), My.Resources.Resources.strSaveCyberGloveDataCGVfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveEVT As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_EVT), My.Resources.Resources.strSaveEventDataEVTfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveGTR As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_GTR), My.Resources.Resources.strSaveSkeletonDataGTRfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveTRB As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_TRB), My.Resources.Resources.strSaveBinaryDataTRBfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveTRC As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_TRC), My.Resources.Resources.strSaveASCIIDataTRCfiletype, CAT_REC_CONT, MODE_REAL)
    Public Shared SetSaveWAV As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetSave_WAV), My.Resources.Resources.strSaveAudioDataWAVfiletype, CAT_REC_CONT, MODE_REAL)

    ''' <summary>
    ''' SaveMarkerset takes a string, so Perform skips it when the string is empty or omitted.
    ''' </summary>
    Public Shared SaveMarkerset As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_SaveMarkerset), My.Resources.Resources.strSaveMarkerSet, CAT_MARKER_SET, MODE_ANY)
    ''' <summary>
    ''' Integer marker-set tasks with choice lists pass the caller's integer through unchanged;
    ''' SelectMarkerByIndex and SelectMarkersetByIndex below take bare integers with no list.
    ''' </summary>
    Public Shared CopyMSFromSysObjects As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_CopyMarkersetFromSysObjectsByName), My.Resources.Resources.strMoveMarkersettoLocal, CAT_MARKER_SET, MODE_ANY, Actions.SystemMarkerSetList)
    Public Shared SelectCaptureControlTab As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SelectCaptureControlTab), My.Resources.Resources.strSelectMarkersetPropertiesTab, CAT_MARKER_SET, MODE_ANY, Actions.CaptureControlTabs)
    Public Shared SelectMarkerByName As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SelectMarkerByName), My.Resources.Resources.strSelectMarkerbyName, CAT_MARKER_SET, MODE_ANY, Actions.MarkerList)
    Public Shared SelectMarkerByIndex As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SelectMarkerByIndex), My.Resources.Resources.strSelectMarkerbyIndex, CAT_MARKER_SET, MODE_ANY)
    Public Shared SelectMarkersetByIndex As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SelectMarkersetByIndex), My.Resources.Resources.strSelectMarkersetbyIndex, CAT_MARKER_SET, MODE_ANY)
    Public Shared SelectMarkersetByName As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SelectMarkersetByName), My.Resources.Resources.strSelectMarkerSetbyName, CAT_MARKER_SET, MODE_ANY, Actions.CurrentMarkerSetList)
    ''' <summary>
    ''' LoadLocalMarkerSet and ReplaceMainMarkerSet take their choice list from
    ''' Actions.LocalMarkerSetList, RemoveMarkerSet from the capture's Actions.CurrentMarkerSetList.
    ''' </summary>
    Public Shared LoadLocalMarkerSet As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_LoadLocalMarkerset), My.Resources.Resources.strLoadMarkersetbyName, CAT_MARKER_SET, MODE_ANY, Actions.LocalMarkerSetList)
    Public Shared ReplaceMainMarkerSet As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_ReplaceMainMarkerset), My.Resources.Resources.strReplaceSelectedMarkerSet, CAT_MARKER_SET, MODE_ANY, Actions.LocalMarkerSetList)
    ''' <summary>
    ''' RemoveSelectedMarkerSet takes no argument, while RemoveMarkerSet takes an integer with its
    ''' own choice list.
    ''' </summary>
    Public Shared RemoveSelectedMarkerSet As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_RemoveSelectedMarkerSet), My.Resources.Resources.strRemoveSelectedMarkerSet, CAT_MARKER_SET, MODE_ANY)
    Public Shared RemoveMarkerSet As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_RemoveMarkerSet), My.Resources.Resources.strRemoveMarkerSet, CAT_MARKER_SET, MODE_ANY, Actions.CurrentMarkerSetList)

    ''' <summary>
    ''' Segment offsets take two integers: Perform passes intparam then intparam1 with no zero
    ''' check, and the choice list comes from Actions.SegmentList.
    ''' </summary>
    Public Shared SetSegmentXOffset As WorkflowTask = New WorkflowTask(New ParameterizedActionIntegerInteger(AddressOf Action_SetSegmentXOffset), My.Resources.Resources.strSetSegmentXOffset, CAT_SKB, MODE_ANY, Actions.SegmentList)
    Public Shared SetSegmentYOffset As WorkflowTask = New WorkflowTask(New ParameterizedActionIntegerInteger(AddressOf Action_SetSegmentYOffset), My.Resources.Resources.strSetSegmentYOffset, CAT_SKB, MODE_ANY, Actions.SegmentList)
    Public Shared SetSegmentZOffset As WorkflowTask = New WorkflowTask(New ParameterizedActionIntegerInteger(AddressOf Action_SetSegmentZOffset), My.Resources.Resources.strSetSegmentZOffset, CAT_SKB, MODE_ANY, Actions.SegmentList)

    ''' <summary>
    ''' Display toggles in CAT_3D_SHOW with MODE_ANY; each is a boolean task, so an omitted argument
    ''' reaches its callback as False.
    ''' </summary>
    Public Shared SetForcePlateNumbersEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetForcePlateNumbersEnabled), My.Resources.Resources.strSetForcePlateNumbersEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetForcePlateMomentsEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetForcePlateMomentsEnabled), My.Resources.Resources.strSetForcePlateMomentsEnabled, CAT_3D_SHOW, MODE_ANY)
    ''' <summary>
    ''' SetForceVectorScale takes its value as a string rather than a number, so an empty string
    ''' means the call is skipped.
    ''' </summary>
    Public Shared SetForceVectorScale As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_SetForceVectorScale), My.Resources.Resources.strSetForceVectorScalemmN, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetForcesEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetForcesEnabled), My.Resources.Resources.strSetForcesEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetGlobalCOMEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetGlobalCOMEnabled), My.Resources.Resources.strSetGlobalCOMEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetJointMomentsEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetJointMomentsEnabled), My.Resources.Resources.strSetJointMomentsEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetJointForcesEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetJointForcesEnabled), My.Resources.Resources.strSetJointForcesEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetGravityVectorEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetGravityVectorEnabled), My.Resources.Resources.strSetGravityVectorEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetAngularAccelerationEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetAngularAccelerationEnabled), My.Resources.Resources.strSetAngularAccelerationEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetAngularVelocityEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetAngularVelocityEnabled), My.Resources.Resources.strSetAngularVelocityEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetLinearAccelerationEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetLinearAccelerationEnabled), My.Resources.Resources.strSetLinearAccelerationEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetLinearVelocityEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetLinearVelocityEnabled), My.Resources.Resources.strSetLinearVelocityEnabled, CAT_3D_SHOW, MODE_ANY)

    ''' <summary>
    ''' The scene orientation, origin and file tasks all take strings and share the empty-string
    ''' skip in Perform.
    ''' </summary>
    Public Shared ChangeSceneOrientation As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_ChangeSceneOrientation), My.Resources.Resources.strChangeSceneOrientation, CAT_3D_SHOW, MODE_ANY)
    Public Shared ChangeSceneOrigin As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_ChangeSceneOrigin), My.Resources.Resources.strChangeSceneOrigin, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetSceneFile As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_SetSceneFile), My.Resources.Resources.strSetSceneFile, CAT_3D_SHOW, MODE_ANY)

    Public Shared SetDrawingSceneEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetDrawingSceneEnabled), My.Resources.Resources.strSetDrawingSceneEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetDrawingVolumeEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetDrawingVolumeEnabled), My.Resources.Resources.strSetDrawingVolumeEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetDrawingFloorEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetDrawingFloorEnabled), My.Resources.Resources.strSetDrawingFloorEnabled, CAT_3D_SHOW, MODE_ANY)
    ''' <summary>
    ''' ShowCameraCoverageMinCameras takes a bare integer with no choice list, and the default 0
    ''' reaches the callback unchanged.
    ''' </summary>
    Public Shared ShowCameraCoverageMinCameras As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_ShowCameraCoverageMinCameras), My.Resources.Resources.strShowCameraCoverageMinCameras, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetDrawingCameraCoverageEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetDrawingCameraCoverageEnabled), My.Resources.Resources.strSetDrawingCameraCoverageEnabled, CAT_3D_SHOW, MODE_ANY)

    ''' <summary>
    ''' Both depth-of-field tasks take plain integers with no choice list; the camera show toggles
    ''' around them are booleans.
    ''' </summary>
    Public Shared SetStudioCameraDepthOfField As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetStudioCameraDepthOfField), My.Resources.Resources.strSetStudioCameraDepthofField, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowStudioCameraEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowStudioCameraEnabled), My.Resources.Resources.strSetShowStudioCameraEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetCameraDepthOfField As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetCameraDepthOfField), My.Resources.Resources.strSetCameraDepthofField, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowCameraFieldOfViewEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowCameraFieldOfViewEnabled), My.Resources.Resources.strSetShowCameraFieldOfViewEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowCameraRaysEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowCameraRaysEnabled), My.Resources.Resources.strSetShowCameraRaysEnabled, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowCamerasEnabled As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowCamerasEnabled), My.Resources.Resources.strSetShowCamerasEnabled, CAT_3D_SHOW, MODE_ANY)

    ''' <summary>
    ''' One boolean task per 3D display element; all share the same category and MODE_ANY.
    ''' </summary>
    Public Shared SetShow3dMarkers As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dMarkers), My.Resources.Resources.strShow3DMarkers, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dLinks As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dLinks), My.Resources.Resources.strShow3DLinks, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dMarkerSetNames As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dMarkerSetNames), My.Resources.Resources.strShow3DMarkerSetNames, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dMarkerNumbers As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dMarkerNumbers), My.Resources.Resources.strShow3DMarkerNumbers, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dMarkerNames As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dMarkerNames), My.Resources.Resources.strShowMarkerNames, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dTrajectory As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dTrajectory), My.Resources.Resources.strShowTrajectory, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dVirtualMarkers As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dVirtualMarkers), My.Resources.Resources.strShowVirtualMarkers, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dUnnamedMarkers As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dUnnamedMarkers), My.Resources.Resources.strShowUnnamedMarkers, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dSkeleton As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dSkeleton), My.Resources.Resources.strShowSkeleton, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dSkin As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dSkin), My.Resources.Resources.strShowSkin, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dSkeletonAxes As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dSkeletonAxes), My.Resources.Resources.strShowSkeletonAxes, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dForces As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dForces), My.Resources.Resources.strShowForces, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dBackCalc As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dBackCalc), My.Resources.Resources.strShowBackCalculatedMarkers, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShow3dModelPose As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShow3dModelPose), My.Resources.Resources.strShowModelPose, CAT_3D_SHOW, MODE_ANY)

    ''' <summary>
    ''' View behaviour toggles, also boolean, grouped under CAT_3D_SHOW.
    ''' </summary>
    Public Shared SetShowViewKeepCentered As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowViewKeepCentered), My.Resources.Resources.strKeepCentered, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowViewMirrored As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowViewMirrored), My.Resources.Resources.strMirrored, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowViewAutoRotate As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowViewAutoRotate), My.Resources.Resources.strAutoRotate, CAT_3D_SHOW, MODE_ANY)
    Public Shared SetShowViewRelativeViewing As WorkflowTask = New WorkflowTask(New ParameterizedActionBoolean(AddressOf Action_SetShowViewRelativeViewing), My.Resources.Resources.strRelativeViewing, CAT_3D_SHOW, MODE_ANY)

    ''' <summary>
    ''' File tasks taking a string are skipped by Perform when the string is empty or omitted, so a
    ''' caller must supply a value for them to run.
    ''' </summary>
    Public Shared LoadCaptureFile As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_LoadCapture), My.Resources.Resources.strLoadCaptureFileByFileName, CAT_FILEMENU, MODE_ANY)
    Public Shared LoadCaptureFileLive As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_LoadCaptureLive), My.Resources.Resources.strLoadCaptureFileinLiveMode, CAT_FILEMENU, MODE_ANY)
    ''' <summary>
    ''' PackageCapture is the only string-plus-boolean task shown; its boolean is passed even when
    ''' False, but an empty string stops the call.
    ''' </summary>
    Public Shared PackageCapture As WorkflowTask = New WorkflowTask(New ParameterizedActionStringBoolean(AddressOf Action_Package), My.Resources.Resources.strPackageCapture, CAT_POST, MODE_ANY)
    Public Shared TrimCapure As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_Trim), My.Resources.Resources.strTrimCapture, CAT_POST, MODE_ANY)
    Public Shared ExportCapture As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_ExportProject), My.Resources.Resources.strExportProject, CAT_FILEMENU, MODE_ANY)
    Public Shared LoadEventDefs As WorkflowTask = New WorkflowTask(New ParameterizedActionString(AddressOf Action_LoadEventDefs), My.Resources.Resources.strLoadEventsFromSetup, CAT_FILEMENU, MODE_ANY)
    ''' <summary>
    ''' The no-argument file tasks from here on run their callback whenever the mode check succeeds.
    ''' </summary>
    Public Shared SaveSetup As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_SaveSetup), My.Resources.Resources.strSaveSetup, CAT_FILEMENU, MODE_ANY)
    Public Shared SaveCaptureFileMenuOption As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_SaveCapture), My.Resources.Resources.strSaveCapture, CAT_FILEMENU, MODE_ANY)
    Public Shared LoadSystemSetup As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_LoadSystemSetup), My.Resources.Resources.strLoadSystemSetup, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupPackageCapture As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PopupPackageCapture), My.Resources.Resources.strShowPackageCaptureDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupExportOptions As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PopupExportOptionsForm), My.Resources.Resources.strShowExportOptionsDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupHTRDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportHTRPopup), My.Resources.Resources.strShowExportHTRDialog, CAT_FILEMENU, MODE_ANY)

    ''' <summary>
    ''' The export and import dialog tasks take no argument, have no ParameterName list and leave
    ''' ItemCollection as Nothing.
    ''' </summary>
    Public Shared PopupC3DDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportC3DPopup), My.Resources.Resources.strShowC3DExportDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupCRCDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportCRCFile), My.Resources.Resources.strShowExportCRCDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupKINDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportKINFile), My.Resources.Resources.strShowExportKINDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupForcesDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportForcesFile), My.Resources.Resources.strShowExportForcesDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupANCDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportANCFile), My.Resources.Resources.strShowExportANCDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupADDDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportAsyncDeviceData), My.Resources.Resources.strShowExportAsyncDeviceDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupSIMMDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportSIMMFile), My.Resources.Resources.strShowExportSIMMDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupMODDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportMODFile), My.Resources.Resources.strExportSkeletonFile, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupAppendSkeletonToFBX As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_AppendSkeletonDataToFBX), My.Resources.Resources.strShowAppendSkeletonDataToFBXDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupImportC3DDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ImportC3DFile), My.Resources.Resources.strShowImportC3DDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupImportANCDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ImportANCFile), My.Resources.Resources.strShowImportANCDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupImportMODDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ImportMODFile), My.Resources.Resources.strShowImportMODFileDialog, CAT_FILEMENU, MODE_ANY)
    ''' <summary>
    ''' Skeleton creation and HTR import or update tasks are also no-argument tasks in CAT_FILEMENU.
    ''' </summary>
    Public Shared CreateSkeletonFromSkin As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_CreateSkeletonFromSkin), My.Resources.Resources.strCreateSkeletonFromSkin, CAT_FILEMENU, MODE_ANY)
    Public Shared CreateOrthoTrakSkeleton As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_CreateOrthotrakSkeleton), My.Resources.Resources.strCreateSIMMCalciumSkeleton, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupImportSkeletonFromHTRDialog As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ImportSkeletonFromHTRFile), My.Resources.Resources.strShowImportSkeletonFromHTRDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared UpdateSkeletonFromHTRFile As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_UpdateSkeletonFromHTRFile), My.Resources.Resources.strShowUpdateSkeletonFromHTRFileDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupSaveSetupAs As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PopupSaveSetupAs), My.Resources.Resources.strShowSaveSetupDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupLoadSetup As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PopupLoadSetup), My.Resources.Resources.strShowLoadSetupDialog, CAT_FILEMENU, MODE_ANY)
    Public Shared PopupLoadGraphsFile As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_PopupLoadGraphsFile), My.Resources.Resources.strLoadGraphsFile, CAT_FILEMENU, MODE_ANY)
    Public Shared ExportGraphData As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportGraphDataFile), My.Resources.Resources.strSaveGraphData, CAT_FILEMENU, MODE_ANY)
    Public Shared ExportGraphDataRange As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ExportGraphDataFileRange), My.Resources.Resources.strSaveGraphDataSelectedRange, CAT_FILEMENU, MODE_ANY)

    ''' <summary>
    ''' Rate setters take integers and are registered with MODE_REAL like the other recording
    ''' controls; an omitted value reaches the callback as 0.
    ''' </summary>
    Public Shared SetAnalogFrameRateMultiplier As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetAnalogRateMultiplier), My.Resources.Resources.strSetAnalogFrameRateMultiplier, CAT_REC_CONT, MODE_REAL)
    Public Shared SetFrameRate As WorkflowTask = New WorkflowTask(New ParameterizedActionInteger(AddressOf Action_SetFrameRate), My.Resources.Resources.strSetFrameRate, CAT_REC_CONT, MODE_REAL)

    ''' <summary>
    ''' Graph loading tasks in CAT_BIOFEEDTRAK take no argument and are valid in MODE_ANY.
    ''' </summary>
    Public Shared LoadGaitGraphs As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_LoadGaitGraphsFile), My.Resources.Resources.strLoadGaitGraphs, CAT_BIOFEEDTRAK, MODE_ANY)
    Public Shared LoadBatGraphs As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_LoadBatGraphsFile), My.Resources.Resources.strLoadBattingGraphs, CAT_BIOFEEDTRAK, MODE_ANY)
    Public Shared LoadPitchGraphs As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_LoadPitchGraphsFile), My.Resources.Resources.strLoadPitchingGraphs, CAT_BIOFEEDTRAK, MODE_ANY)
    ''' <summary>
    ''' ConnectToCameras is a no-argument task but is registered with MODE_REAL, unlike the other
    ''' no-argument tasks in this file.
    ''' </summary>
    Public Shared ConnectToCameras As WorkflowTask = New WorkflowTask(New ParameterizedActionNone(AddressOf Action_ConnectToCameras), My.Resources.Resources.strConnectToCameras, CAT_REC_CONT, MODE_REAL)

End Class
