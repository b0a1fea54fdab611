''' <summary>
''' A GUI component of Cortex's main display. The Show3DSettings control manages the GUI
''' for a few of teh more interesting visualization options: trajectory (TW) feathering,
''' trajectory feathering visualization, and latency visualization.
'''
''' </summary>
''' <remarks>
''' This code could, if these GUIs migrate, be factored into properties of the GUI controls
''' themselve. Right now (Summer '09) there is no convention as to how dynamic GUI label text
''' determined by the state of the system is calculated.
''' </remarks>
Friend Class Show3DSettings
    ''' <summary>
    ''' Nothing in this file reads this flag.
    ''' </summary>
    Private Shared m_bShowKineticsRenderOptions As Boolean = True

    ''' <summary>
    ''' The Singleton instance that this class manages
    ''' </summary>
    Private Shared m_Me As New Show3DSettings

    ''' <summary>
    ''' Logical lock for this class, which prevents the user from performing further calls on this
    ''' class in order to prevent some of the convolutions that can go on without logical mutual
    ''' exclusion.
    ''' </summary>
    Private Shared m_bRefreshing As Boolean = False

    ''' <summary>
    ''' Provides a globally accessible reference to the singleton instance
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetRef() As Show3DSettings
        ' Every Shared property and RefreshMe act on this one instance. A control made through the
        ' public constructor is never updated by them.
        Return m_Me
    End Function

    ''' <summary>
    ''' Constructor for class
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' When the state of the engine SDK changes, we refresh the GUI to reflect these changes
    ''' </summary>
    Public Shared Sub RefreshMe()
        'Shouldn't need to be synchronized since it will always be called
        'in the UI thread.
        m_bRefreshing = True
        ' Both are filled ByRef by the engine call. Neither is checked for range before going into
        ' the spinners, which are limited to 0 to 5000 by the designer.
        Dim iBefore, iAfter As Integer
        EVaRT_dll_Declarations.MainDisplay_GetTimeWormFeathering(iBefore, iAfter)
        m_Me.TrajBeforeUpDown.SetValue(iBefore)
        m_Me.TrajAfterUpDown.SetValue(iAfter)

        ' The engine returns an integer flag, and any nonzero value counts as on. This matches the
        ' setters, where CInt(True) sends -1.
        m_Me.cbButterflyMarkers.Checked = (EVaRT_dll_Declarations.MainDisplay_GetButterflyMarkers() <> 0)
        m_Me.udButterflyMarkersInterval.SetValue(EVaRT_dll_Declarations.MainDisplay_GetButterflyMarkersInterval())

        m_Me.cbButterflyLinks.Checked = (EVaRT_dll_Declarations.MainDisplay_GetButterflyLinks() <> 0)
        m_Me.udButterflyLinksInterval.SetValue(EVaRT_dll_Declarations.MainDisplay_GetButterflyLinksInterval())

        m_Me.cbButterflySegments.Checked = (EVaRT_dll_Declarations.MainDisplay_GetButterflySegments() <> 0)
        m_Me.udButterflySegmentsInterval.SetValue(EVaRT_dll_Declarations.MainDisplay_GetButterflySegmentsInterval())

        m_Me.cbButterflyForces.Checked = (EVaRT_dll_Declarations.MainDisplay_GetButterflyForces() <> 0)
        m_Me.udButterflyForcesInterval.SetValue(EVaRT_dll_Declarations.MainDisplay_GetButterflyForcesInterval())

        m_Me.cbShowLatency.Checked = EVaRT_dll_Declarations.MainDisplay_GetShowLatency() <> 0
        m_Me.cbRigidObjects.Checked = EVaRT_dll_Declarations.MainDisplay_GetShowRigidObjectsInSkins() <> 0
        ' These two run while the flag is still set. Control changes they cause are seen by the
        ' guarded handlers as part of the refresh.
        m_Me.RefreshClipPlanes()
        m_Me.RefreshDistortionOption()

        ' This is cleared only on the normal path. If any engine call above throws, the flag stays
        ' True, and every guarded handler keeps ignoring the user until a later RefreshMe
        ' completes.
        m_bRefreshing = False

    End Sub

    ''' <summary>
    ''' Lazy means to test whether system has been initialized - use this to short circuit some of
    ''' the actions of this panel if the system is not instantiated properly
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Private ReadOnly Property Initialized() As Boolean
        Get
            ' The shared m_Me is still Nothing while its own constructor runs. The designer values
            ' set in InitializeComponent (for example the spinner values of 25) therefore raise
            ' handlers that return here, instead of writing those defaults to the layout and
            ' engine.
            Return (g_bInit AndAlso Not IsNothing(m_Me))
        End Get
    End Property

    ''' <summary>
    ''' The trajectory feathering number of frames before - corresponds to the Tw 
    ''' ("time worm") concept in the original publications.
    '''  
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property TrajectoryLengthBefore() As Integer
        Get
            ' CInt rounds to the nearest even whole number, so 2.5 gives 2. With DecimalPlaces 0
            ' the spinner is expected to hold whole frames.
            Return CInt(m_Me.TrajBeforeUpDown.Value)
        End Get
        Set(ByVal value As Integer)
            ' Order is layout, then control, then engine. The layout key is the name saved views
            ' use, so it must match wherever layouts are read back.
            m_LayoutManager.SetFlagValue(TYPE_3D, "TimeWormFramesBefore", value, "UI")
            m_Me.TrajBeforeUpDown.SetValue(value)
            ' Both spinners are read back instead of passing value. The engine takes the before
            ' and after counts as one pair, so the unchanged side must be sent again. For example,
            ' before 10 with after left at 25 sends (10, 25).
            EVaRT_dll_Declarations.MainDisplay_SetTimeWormFeathering(CInt(m_Me.TrajBeforeUpDown.Value), CInt(m_Me.TrajAfterUpDown.Value))
            ' A feathering change is not shown until this redraw is requested.
            EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
        End Set
    End Property

    ''' <summary>
    ''' Trajectory length feathering number of frames after - corresponds to the Tw
    ''' ("time worm") concept in the original publications.  
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property TrajectoryLengthAfter() As Integer
        Get
            Return CInt(m_Me.TrajAfterUpDown.Value)
        End Get
        Set(ByVal value As Integer)
            ' Same order and pairing as TrajectoryLengthBefore. Here only the after count comes
            ' from value.
            m_LayoutManager.SetFlagValue(TYPE_3D, "TimeWormFramesAfter", value, "UI")
            m_Me.TrajAfterUpDown.SetValue(value)
            ' The before count is re-sent unchanged from its spinner, so this setter never alters
            ' it.
            EVaRT_dll_Declarations.MainDisplay_SetTimeWormFeathering(CInt(m_Me.TrajBeforeUpDown.Value), CInt(m_Me.TrajAfterUpDown.Value))
            EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    '''
    ''' The purpose of this checkbox is to turn on or off the butterfly logic.
    ''' 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflyMarkers() As Boolean
        Get
            ' The checkbox is the stored state. The engine is not queried here.
            Return m_Me.cbButterflyMarkers.Checked
        End Get
        Set(ByVal value As Boolean)
            m_LayoutManager.SetFlagValue(TYPE_3D, "MarkerMotionTrails", value, "UI")
            ' When this setter is called from outside, this assignment raises CheckedChanged. The
            ' handler then runs this setter once more with the same value. The nested call stops
            ' there because the box no longer changes, so layout and engine are written twice.
            m_Me.cbButterflyMarkers.Checked = value
            ' CInt(True) is -1 and CInt(False) is 0 in Visual Basic. The engine receives -1 for
            ' on.
            EVaRT_dll_Declarations.MainDisplay_SetButterflyMarkers(CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    ''' 
    ''' The purpose of this checkbox is to turn on or off the butterfly logic nad to control
    ''' the glyph graphics or dots that appear during these butterlfyed curves
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflyMarkersInterval() As Integer
        Get
            Return CInt(m_Me.udButterflyMarkersInterval.Value)
        End Get
        Set(ByVal value As Integer)
            ' Unlike the trajectory setters, value goes to the engine directly, not read back from
            ' the spinner. The designer range for this spinner is 1 to 200.
            m_LayoutManager.SetFlagValue(TYPE_3D, "MarkerMotionTrailsInterval", value, "UI")
            m_Me.udButterflyMarkersInterval.SetValue(value)
            EVaRT_dll_Declarations.MainDisplay_SetButterflyMarkersInterval(value)
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    ''' 
    ''' The purpose of this checkbox is to turn on or off the butterfly logic.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflyLinks() As Boolean
        Get
            Return m_Me.cbButterflyLinks.Checked
        End Get
        Set(ByVal value As Boolean)
            m_LayoutManager.SetFlagValue(TYPE_3D, "LinkMotionTrails", value, "UI")
            ' Same re-entry as ButterflyMarkers: an outside call reaches this setter a second time
            ' through the handler.
            m_Me.cbButterflyLinks.Checked = value
            EVaRT_dll_Declarations.MainDisplay_SetButterflyLinks(CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    '''
    ''' The purpose of this checkbox is to turn on or off the butterfly logic and set thhe interval
    ''' timer between showing dots temporally in reverse history of the current object.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflyLinksInterval() As Integer
        Get
            Return CInt(m_Me.udButterflyLinksInterval.Value)
        End Get
        Set(ByVal value As Integer)
            ' value is passed straight through. The spinner range of 1 to 200 limits only what the
            ' user can enter, not what callers pass.
            m_LayoutManager.SetFlagValue(TYPE_3D, "LinkMotionTrailsInterval", value, "UI")
            m_Me.udButterflyLinksInterval.SetValue(value)
            EVaRT_dll_Declarations.MainDisplay_SetButterflyLinksInterval(value)
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    ''' 
    ''' The purpose of this checkbox is to turn on or off the butterfly logic.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflySegments() As Boolean
        Get
            Return m_Me.cbButterflySegments.Checked
        End Get
        Set(ByVal value As Boolean)
            ' The flag goes to the layout as Boolean but to the engine as -1 or 0.
            m_LayoutManager.SetFlagValue(TYPE_3D, "SegmentMotionTrails", value, "UI")
            m_Me.cbButterflySegments.Checked = value
            EVaRT_dll_Declarations.MainDisplay_SetButterflySegments(CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    ''' 
    ''' The purpose of this checkbox is to turn on or off the butterfly logic and to control
    ''' the temporal sampling of dots on the current history of the segements in time reverse.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflySegmentsInterval() As Integer
        Get
            Return CInt(m_Me.udButterflySegmentsInterval.Value)
        End Get
        Set(ByVal value As Integer)
            ' Same pattern as the other interval setters: layout, control, then engine with the
            ' raw value.
            m_LayoutManager.SetFlagValue(TYPE_3D, "SegmentMotionTrailsInterval", value, "UI")
            m_Me.udButterflySegmentsInterval.SetValue(value)
            EVaRT_dll_Declarations.MainDisplay_SetButterflySegmentsInterval(value)
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    ''' 
    ''' The purpose of this checkbox is to turn on or off the butterfly logic.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflyForces() As Boolean
        Get
            Return m_Me.cbButterflyForces.Checked
        End Get
        Set(ByVal value As Boolean)
            ' An outside call re-enters through cbButterflyForces_CheckedChanged once with the
            ' same value.
            m_LayoutManager.SetFlagValue(TYPE_3D, "ForceMotionTrails", value, "UI")
            m_Me.cbButterflyForces.Checked = value
            EVaRT_dll_Declarations.MainDisplay_SetButterflyForces(CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Butterflying is a means of showing a trail of a measured data point's previous history.
    ''' 
    ''' The purpose of this checkbox is to set the temporal sampling of dots along the history of the force polygons.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ButterflyForcesInterval() As Integer
        Get
            Return CInt(m_Me.udButterflyForcesInterval.Value)
        End Get
        Set(ByVal value As Integer)
            ' The engine gets value unchanged. There is no redraw request here, unlike the
            ' trajectory setters.
            m_LayoutManager.SetFlagValue(TYPE_3D, "ForceMotionTrailsInterval", value, "UI")
            m_Me.udButterflyForcesInterval.SetValue(value)
            EVaRT_dll_Declarations.MainDisplay_SetButterflyForcesInterval(value)
        End Set
    End Property

    ''' <summary>
    ''' Turns on or off the latency clocks that are shown on the mainwindow (3D viz)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ShowLatency() As Boolean
        Get
            Return m_Me.cbShowLatency.Checked
        End Get
        Set(ByVal value As Boolean)
            ' The engine entry point here is MainDisplay_ShowLatency, while RefreshMe reads
            ' MainDisplay_GetShowLatency.
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowLatency", value, "UI")
            m_Me.cbShowLatency.Checked = value
            EVaRT_dll_Declarations.MainDisplay_ShowLatency(CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Run-time flag that controls whether rigid objects are displayed in the main display as
    ''' skins with glyphs
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Property ShowRigidObjects() As Boolean
        Get
            Return m_Me.cbRigidObjects.Checked
        End Get
        Set(ByVal value As Boolean)
            ' The layout key is ShowRigidObjectsInSkins, matching the getter RefreshMe uses.
            m_LayoutManager.SetFlagValue(TYPE_3D, "ShowRigidObjectsInSkins", value, "UI")
            m_Me.cbRigidObjects.Checked = value
            EVaRT_dll_Declarations.MainDisplay_ShowRigidObjectsInSkins(CInt(value))
        End Set
    End Property

    ''' <summary>
    ''' Resets engine's "time worm" style feathering (trajectory feathering in the first papers
    ''' on Tw) when this spinner button's value is changed
    ''' convenience notation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TrajUpDownBefore_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrajBeforeUpDown.ValueChanged
        ' Both checks are needed. The first covers construction and start-up before g_bInit. The
        ' second stops RefreshMe's SetValue calls from writing engine state back as user changes.
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ' This goes through the Shared setter so that the layout, control and engine stay in step
        ' from one place.
        TrajectoryLengthBefore = CInt(TrajBeforeUpDown.Value)
    End Sub

    ''' <summary>
    ''' value changed action - toggle revisualization of the butterfly trajectory
    ''' convenience notation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TrajUpDownAfter_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrajAfterUpDown.ValueChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        TrajectoryLengthAfter = CInt(TrajAfterUpDown.Value)
    End Sub

    ''' <summary>
    ''' Butterflyng - show prior history of the dots as butterfly plot -
    ''' convenience notation
    '''
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cbButterflyMarkers_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbButterflyMarkers.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ' The box already holds this value, so the setter's Checked assignment raises no further
        ' event.
        ButterflyMarkers = cbButterflyMarkers.Checked
    End Sub

    ''' <summary>
    ''' Butterflyng - show prior history of the links connecting the dots as butterfly plot -
    ''' convenience notaiton
    '''
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cbButterflyLinks_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbButterflyLinks.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ButterflyLinks = cbButterflyLinks.Checked
    End Sub

    ''' <summary>
    ''' Butterflyng - show prior history of the segments connecting the dots as butterfly plot -
    ''' convenience notation
    '''
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cbButterflySegments_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbButterflySegments.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ButterflySegments = cbButterflySegments.Checked
    End Sub

    ''' <summary>
    ''' Butterflyng - show prior history of the interconnecting force polygons -
    ''' convenience notation
    '''
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cbButterflyForces_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbButterflyForces.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ButterflyForces = cbButterflyForces.Checked
    End Sub

    ''' <summary>
    ''' Butterfly interval is the temporal sampling frequency for showing the  past history dots and line segments
    ''' and polygons between the dots. The time based sampling can be changed by increments of the interval parameter.
    ''' A socket that controls the temporal sampling of history dots for visualization.
    ''' convenience notation facade
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub udButterflyMarkersInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udButterflyMarkersInterval.ValueChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ' The Double spinner value is rounded by CInt before reaching the setter.
        ButterflyMarkersInterval = CInt(udButterflyMarkersInterval.Value)
    End Sub

    ''' <summary>
    ''' Butterfly interval is the temporal sampling frequency for showing the  past history dots and line segments
    ''' and polygons between the dots. The time based sampling can be changed by increments of the interval parameter.
    ''' A socket that controls the temporal sampling of history links(line segments) for visualization.
    ''' convenience notation facade
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub udButterflyLinksInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udButterflyLinksInterval.ValueChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ButterflyLinksInterval = CInt(udButterflyLinksInterval.Value)
    End Sub

    ''' <summary>
    ''' Butterfly interval is the temporal sampling frequency for showing the  past history dots and line segments
    ''' and polygons between the dots. The time based sampling can be changed by increments of the interval parameter.
    ''' A socket that controls the temporal sampling of history lines and dots for visualization.
    ''' convenience notation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub udButterflySegmentsInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udButterflySegmentsInterval.ValueChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ButterflySegmentsInterval = CInt(udButterflySegmentsInterval.Value)
    End Sub

    ''' <summary>
    ''' Butterfly interval is the temporal sampling frequency for showing the  past history dots and line segments
    ''' and polygons between the dots. The time based sampling can be changed by increments of the interval parameter.
    ''' A socket that controls the temporal sampling of the force polygons between the dots for visualization.
    ''' convenience facade
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub udButterflyForcesInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udButterflyForcesInterval.ValueChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ButterflyForcesInterval = CInt(udButterflyForcesInterval.Value)
    End Sub

    ''' <summary>
    ''' Latency is a evisual feedback type of paradigm, the interactive responsiveness and smooth visual
    ''' display is closely tied to the cycle of data frames and the rate at which the engine and system
    ''' computation can display the data. A system that runs in realtime is said to be responsive. Cortex
    ''' is typlically running at the different frequencies, the engine sofware itself may be running at 2Hz,
    ''' 50Hz, 100Hz and 200Hz, while other display software may be updating at multiple frames per second.
    ''' In the case of TML being driven by IAN system, there may be different TML servos or controllers
    ''' runing at 40Hz, 100Hz or so.
    ''' 
    ''' The latency feadback is visualized when it is activated with a running clocks on each of the
    ''' processing systems or subsystems whose rate is varying then suddenly all clocks are aligned in phase
    ''' and it is clocked in in synchrony. The first synchrony will always be at frame number zero for the
    ''' clocks as they all start from "Zero" start time to begin ticking.
    '''
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cbShowLatency_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbShowLatency.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ShowLatency = cbShowLatency.Checked
    End Sub

    ''' <summary>
    ''' Toggle the display of rigid objects in the 3D viz wth their skins
    ''' convenience facade
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cbRigidObjects_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbRigidObjects.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return
        ShowRigidObjects = cbRigidObjects.Checked
    End Sub

    ''' <summary>
    ''' This handler has the Initialized and m_bRefreshing checks. It runs for any other change
    ''' of the spinner, including changes made by code.
    ''' </summary>
    Private Sub udNearClip_ValueChanged(sender As Object, e As EventArgs) Handles udNearClip.ValueChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return

        ' The engine takes the near plane as Single. The spinner allows 1 to 1000.
        EVaRT_dll_Declarations.MainDisplay_SetNearClip(CSng(udNearClip.Value))
        ' Both planes are read back so the spinners show what the engine holds after the change,
        ' not only what was entered.
        RefreshClipPlanes()

    End Sub

    Private Sub RefreshClipPlanes()

        Dim nearval, farval As Single
        ' Both values are filled ByRef. They are assigned to spinners limited to 1 to 1000 (near)
        ' and 1 to 1,000,000 (far).
        EVaRT_dll_Declarations.MainDisplay_GetClipPlanes(nearval, farval)
        udNearClip.Value = nearval
        udFarClip.Value = farval

    End Sub

    Private Sub RefreshDistortionOption()

        ' Exactly one button ends up checked. Any value outside the three known options shows as
        ' no distortion.
        Select Case EVaRT_dll_Declarations.MainDisplay_GetDistortionOption()
            Case DistortionOption.DISTORTION_OFF
                rbNoDistortion.Checked = True
            Case DistortionOption.DISTORTION_APPLIED_TO_GRAPHICS
                rbDistortGraphics.Checked = True
            Case DistortionOption.DISTORTION_REMOVED_FROM_VIDEO
                rbCorrectVideo.Checked = True
            ' An unknown engine value is displayed as off, but it is not written back to the
            ' engine here.
            Case Else
                rbNoDistortion.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' One click changes two buttons, so this runs twice. Each run sends the option of whichever
    ''' button is checked at that moment. If none is checked, nothing is sent. This handler has the
    ''' Initialized and refresh checks, so changes made by RefreshDistortionOption send nothing.
    ''' </summary>
    Private Sub rbDistortionOption_CheckedChanged(sender As Object, e As EventArgs) Handles rbNoDistortion.CheckedChanged, rbDistortGraphics.CheckedChanged, rbCorrectVideo.CheckedChanged
        If Not Initialized Then Return
        If m_bRefreshing Then Return

        ' The order of checks matters only if more than one button reads as checked. In that case
        ' no distortion wins, then graphics.
        If (rbNoDistortion.Checked) Then
            EVaRT_dll_Declarations.MainDisplay_SetDistortionOption(DistortionOption.DISTORTION_OFF)
        ElseIf rbDistortGraphics.Checked Then
            EVaRT_dll_Declarations.MainDisplay_SetDistortionOption(DistortionOption.DISTORTION_APPLIED_TO_GRAPHICS)
        ElseIf rbCorrectVideo.Checked Then
            EVaRT_dll_Declarations.MainDisplay_SetDistortionOption(DistortionOption.DISTORTION_REMOVED_FROM_VIDEO)
        End If

    End Sub

End Class
