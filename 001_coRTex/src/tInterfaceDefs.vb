''' <summary>
''' Declares small capability interfaces that list, grid and graph code can test for: renaming,
''' color, hiding and a type label. It also declares a wider contract that graph panes implement for
''' mouse picking, zooming, panning, data painting and redrawing, all driven by pixel coordinates.
''' </summary>
Interface RenameableDef
    Property EditableName() As String
End Interface
Interface ColoredDef
    ReadOnly Property Color() As System.Drawing.Color
End Interface
Interface HideableDef
    ReadOnly Property IsHidden() As Boolean
End Interface
Interface TypedDef
    ReadOnly Property TypeString() As String
End Interface
''' <summary>
''' Every mouse-driven member takes pixel coordinates relative to the pane and converts them into a
''' graph index, frame or value.
''' </summary>
Interface GraphInterface
    Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer
    Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double
    Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer
    Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer
    Function SupportsDataPainting() As Boolean
    Function SupportsDataCursor() As Boolean
    ''' <summary>
    ''' Returns its results through the ByRef arguments, giving both the graph and the item under
    ''' the cursor in a single call.
    ''' </summary>
    Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iItem As Integer)
    Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer
    Function GetPaneType() As Integer
    Function Redraw() As Integer
    Function GetGraphRect(ByVal iGraph As Integer) As System.Drawing.Rectangle
End Interface
