Namespace DockingControls
''' <summary>
''' Lets panels of one dock host (a side panel of the main window) be torn off into floating
''' windows and docked back. Attach gives each panel a Floater: dragging the panel's handle floats
''' it; while a floater is dragged over a place it can dock, the Overlay shows where it will go,
''' and letting go there (or closing the floater) docks it back.
''' </summary>
Friend Class DockManager
    Private ReadOnly m_DockHost As Control
    Private ReadOnly m_Floaters As New Floaters
    Private ReadOnly m_Overlay As New DockingOverlay

    Public Sub New(ByVal dockHost As Control)
        m_DockHost = dockHost
    End Sub

    ''' <summary>
    ''' The translucent form that marks the docking target while a floater is dragged.
    ''' </summary>
    Public ReadOnly Property Overlay As DockingOverlay
        Get
            Return m_Overlay
        End Get
    End Property

    ''' <summary>
    ''' Makes container floatable. Dragging handle (a title label; the container itself when
    ''' omitted) tears it off. Attaching the same container again gives its first floater.
    ''' </summary>
    Public Function Attach(ByVal container As ScrollableControl, Optional ByVal handle As Control = Nothing) As Floater
        Dim existing As Floater = CType(m_Floaters.Find(container), Floater)
        If existing IsNot Nothing Then Return existing

        Dim state As New DockState
        state.Container = container
        state.Handle = If(handle, container)
        state.OrgDockHost = m_DockHost
        state.OrgDockingParent = container.Parent
        state.OrgDockStyle = container.Dock
        state.OrgBounds = container.Bounds

        Dim f As New Floater(Me)
        f.AttachHandle(state)
        m_Floaters.Add(f)
        Return f
    End Function

    ''' <summary>
    ''' The control a floater dragged to screenPoint would dock into: the panel it was torn from
    ''' (unless the floater docks on the host only) or else the dock host, whichever is shown
    ''' under the point; Nothing when neither is.
    ''' </summary>
    Public Function FindDockHost(ByVal floater As Floater, ByVal screenPoint As Point) As Control
        Dim candidates As New List(Of Control)
        If Not floater.DockOnHostOnly Then candidates.Add(floater.DockState.OrgDockingParent)
        candidates.Add(m_DockHost)
        For Each c As Control In candidates
            If c IsNot Nothing AndAlso c.Visible AndAlso c.RectangleToScreen(c.ClientRectangle).Contains(screenPoint) Then
                Return c
            End If
        Next
        Return Nothing
    End Function
End Class
End Namespace
