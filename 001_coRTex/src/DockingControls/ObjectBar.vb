' Holds the types for dockable windows: a record of where a control sits now and where it started,
' and the contract a floating window exposes for showing, floating and docking.
Namespace DockingControls
  Friend Structure DockState
    Public Container As System.Windows.Forms.ScrollableControl
    Public Handle As Control
    Public Splitter As System.Windows.Forms.Splitter
    ''' <summary>
    ''' The Org fields record the parent, dock host, dock style and bounds the control originally
    ''' had.
    ''' </summary>
    Public OrgDockingParent As Control
    Public OrgDockHost As Control
    Public OrgDockStyle As DockStyle
    Public OrgBounds As Rectangle
  End Structure

  Friend Interface IFloater
    Sub Show()
    Sub Hide()
    Sub Float(ByVal Value As Boolean)
    Property DockOnHostOnly() As Boolean
    Property DockOnInside() As Boolean
    Property Caption() As String
    ReadOnly Property Floating() As Boolean
    Property Data() As Object
    Event BeginDocking As EventHandler
    Event EndDocking As EventHandler
    Event BeginFloating As EventHandler
    Event EndFloating As EventHandler
  End Interface
End Namespace
