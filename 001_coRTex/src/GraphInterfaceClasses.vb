' Adapts each kind of graph pane to the common GraphInterface so that callers can drive any pane
' the same way. Each adapter forwards mouse mapping, zoom, pan, redraw and picking to its own
' family of graph functions, and it reports its own pane-type constant. The adapters differ in
' capabilities and in picking. Only the XYZ pane accepts data painting, and only the Analog and
' ADD panes report a data cursor. XYZ, Analysis and Kin picks mark the hit marker or segment as
' selected, while the User pane's pick toggles its current graph. The DataViewFlags subclasses
' keep per-view display options and push each change to the graph functions, the UI, both or
' neither, as the caller asks.
Option Explicit On
Option Strict On

''' <summary>
''' The adapter for XYZ graph panes. It is the only adapter whose data painting is enabled and whose
''' PaintData forwards.
''' </summary>
Friend Class GraphInterface_XYZ
    Implements GraphInterface

    ''' <summary>
    ''' A plain pass-through to the XYZ graph functions, like the five members after it. Arguments
    ''' and results are not altered.
    ''' </summary>
    Public Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer Implements GraphInterface.PixelToGraph
        Return XYZGraphs_PixelToGraph(CursorX, CursorY)
    End Function

    Public Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.PixelToFrame
        Return XYZGraphs_PixelToFrame(iGraph, iX, iY)
    End Function

    Public Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double Implements GraphInterface.GetValueByMouse
        Return XYZGraphs_GetValueByMouse(iX, iY)
    End Function

    Public Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.DoubleClick
        Return XYZGraphs_DoubleClick(iX, iY)
    End Function

    Public Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Zoom
        Return XYZGraphs_Zoom(iStep, iX, iY)
    End Function

    Public Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Pan
        Return XYZGraphs_Pan(iState, iX, iY)
    End Function

    ''' <summary>
    ''' Only this adapter returns True, and it is matched by the forwarding PaintData below.
    ''' </summary>
    Public Function SupportsDataPainting() As Boolean Implements GraphInterface.SupportsDataPainting
        Return True
    End Function

    Public Function SupportsDataCursor() As Boolean Implements GraphInterface.SupportsDataCursor
        Return False
    End Function

    ''' <summary>
    ''' Both outputs are preset to -1, which is the value tested below as "no hit". The pick call
    ''' takes the marker argument before the graph argument. On a hit, the marker is marked selected
    ''' and MainForm is told that the selection changed.
    ''' </summary>
    Public Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iMarker As Integer) Implements GraphInterface.Pick
        iGraph = -1
        iMarker = -1

        ' Try to pick a marker
        XYZGraphs_PickMarker(CursorX, CursorY, iMarker, iGraph)
        If iMarker <> -1 Then
            Marker_SetAsSelected(iMarker)
            MainForm.SelectionChanged()
        End If
    End Sub

    Public Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer Implements GraphInterface.PaintData
        ' Passes series before graph, the reverse of this method's own parameter order. bStarting
        ' is an Integer passed through unchanged.
        Return XYZGraphs_PaintData(XValue, YValue, iSeries, iGraph, bStarting)
    End Function

    ''' <summary>
    ''' Each adapter returns its own TYPE_ constant here.
    ''' </summary>
    Public Function GetPaneType() As Integer Implements GraphInterface.GetPaneType
        Return TYPE_XYZ_GRAPHS
    End Function

    Public Function Redraw() As Integer Implements GraphInterface.Redraw
        Return XYZGraphs_Redraw()
    End Function

    Public Function GetGraphRect(ByVal iGraph As Integer) As Rectangle Implements GraphInterface.GetGraphRect
        Dim left, right, top, bottom As Integer
        XYZGraphs_GetRectangle(iGraph, left, right, top, bottom)
        ' Treats the reported edges as inclusive, so left 10 and right 109 give width 100. Height
        ' is top minus bottom plus one, so top 200 and bottom 101 give 100. The height is positive
        ' only when the reported top is not numerically below the reported bottom.
        GetGraphRect = New Rectangle(left, top, right - left + 1, top - bottom + 1)
    End Function
End Class

''' <summary>
''' The adapter for analysis graph panes. It neither paints data nor reports a data cursor.
''' </summary>
Friend Class GraphInterface_Analysis
    Implements GraphInterface

    Public Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer Implements GraphInterface.PixelToGraph
        Return AnalysisGraphs_PixelToGraph(CursorX, CursorY)
    End Function

    Public Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.PixelToFrame
        Return AnalysisGraphs_PixelToFrame(iGraph, iX, iY)
    End Function

    Public Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double Implements GraphInterface.GetValueByMouse
        Return AnalysisGraphs_GetValueByMouse(iX, iY)
    End Function

    Public Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.DoubleClick
        Return AnalysisGraphs_DoubleClick(iX, iY)
    End Function

    Public Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Zoom
        Return AnalysisGraphs_Zoom(iStep, iX, iY)
    End Function

    Public Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Pan
        Return AnalysisGraphs_Pan(iState, iX, iY)
    End Function

    Public Function SupportsDataPainting() As Boolean Implements GraphInterface.SupportsDataPainting
        Return False
    End Function

    Public Function SupportsDataCursor() As Boolean Implements GraphInterface.SupportsDataCursor
        Return False
    End Function

    ''' <summary>
    ''' Uses the same presets and hit test as the XYZ adapter. A hit marks the marker selected, and
    ''' no MainForm.SelectionChanged call is made here.
    ''' </summary>
    Public Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iMarker As Integer) Implements GraphInterface.Pick
        iGraph = -1
        iMarker = -1

        ' Try to pick a marker
        AnalysisGraphs_PickMarker(CursorX, CursorY, iMarker, iGraph)
        If iMarker <> -1 Then
            Marker_SetAsSelected(iMarker)
        End If
    End Sub

    Public Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer Implements GraphInterface.PaintData
        ' Returns -1 without calling anything, in line with SupportsDataPainting returning False.
        Return -1
    End Function

    Public Function GetPaneType() As Integer Implements GraphInterface.GetPaneType
        Return TYPE_ANALYSIS_GRAPHS
    End Function

    Public Function Redraw() As Integer Implements GraphInterface.Redraw
        Return AnalysisGraphs_Redraw()
    End Function

    Public Function GetGraphRect(ByVal iGraph As Integer) As Rectangle Implements GraphInterface.GetGraphRect
        Dim left, right, top, bottom As Integer
        AnalysisGraphs_GetRectangle(iGraph, left, right, top, bottom)
        ' Uses the same inclusive-edge arithmetic as the XYZ adapter, applied to the analysis
        ' rectangle.
        GetGraphRect = New Rectangle(left, top, right - left + 1, top - bottom + 1)
    End Function
End Class

''' <summary>
''' The adapter for kinetics graph panes. Its Pick works on segments rather than markers.
''' </summary>
Friend Class GraphInterface_Kin
    Implements GraphInterface

    Public Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer Implements GraphInterface.PixelToGraph
        Return KinGraphs_PixelToGraph(CursorX, CursorY)
    End Function

    Public Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.PixelToFrame
        Return KinGraphs_PixelToFrame(iGraph, iX, iY)
    End Function

    Public Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double Implements GraphInterface.GetValueByMouse
        Return KinGraphs_GetValueByMouse(iX, iY)
    End Function

    Public Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.DoubleClick
        Return KinGraphs_DoubleClick(iX, iY)
    End Function

    Public Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Zoom
        Return KinGraphs_Zoom(iStep, iX, iY)
    End Function

    Public Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Pan
        Return KinGraphs_Pan(iState, iX, iY)
    End Function

    Public Function SupportsDataPainting() As Boolean Implements GraphInterface.SupportsDataPainting
        Return False
    End Function

    Public Function SupportsDataCursor() As Boolean Implements GraphInterface.SupportsDataCursor
        Return False
    End Function

    ''' <summary>
    ''' Outputs are preset to -1, and the pick call takes the segment before the graph. A hit
    ''' selects the segment and notifies MainForm, in the same way as the XYZ marker pick.
    ''' </summary>
    Public Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iSegment As Integer) Implements GraphInterface.Pick
        iGraph = -1
        iSegment = -1

        ' Try to pick a segment
        KinGraphs_PickSegment(CursorX, CursorY, iSegment, iGraph)
        If iSegment <> -1 Then
            Segment_SetAsSelected(iSegment)
            MainForm.SelectionChanged()
        End If
    End Sub

    Public Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer Implements GraphInterface.PaintData
        Return -1
    End Function

    Public Function GetPaneType() As Integer Implements GraphInterface.GetPaneType
        Return TYPE_KINETICS_GRAPHS
    End Function

    Public Function Redraw() As Integer Implements GraphInterface.Redraw
        Return KinGraphs_Redraw()
    End Function

    Public Function GetGraphRect(ByVal iGraph As Integer) As Rectangle Implements GraphInterface.GetGraphRect
        Dim left, right, top, bottom As Integer
        KinGraphs_GetRectangle(iGraph, left, right, top, bottom)
        GetGraphRect = New Rectangle(left, top, right - left + 1, top - bottom + 1)
    End Function
End Class

''' <summary>
''' The adapter for user graph panes. It has no painting and no data cursor, and its Pick selects a
''' whole graph.
''' </summary>
Friend Class GraphInterface_User
    Implements GraphInterface

    Public Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer Implements GraphInterface.PixelToGraph
        Return UserGraphs_PixelToGraph(CursorX, CursorY)
    End Function

    Public Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.PixelToFrame
        Return UserGraphs_PixelToFrame(iGraph, iX, iY)
    End Function

    Public Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double Implements GraphInterface.GetValueByMouse
        Return UserGraphs_GetValueByMouse(iX, iY)
    End Function

    Public Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.DoubleClick
        Return UserGraphs_DoubleClick(iX, iY)
    End Function

    Public Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Zoom
        Return UserGraphs_Zoom(iStep, iX, iY)
    End Function

    Public Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Pan
        Return UserGraphs_Pan(iState, iX, iY)
    End Function

    Public Function SupportsDataPainting() As Boolean Implements GraphInterface.SupportsDataPainting
        Return False
    End Function

    Public Function SupportsDataCursor() As Boolean Implements GraphInterface.SupportsDataCursor
        Return False
    End Function

    Public Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iItem As Integer) Implements GraphInterface.Pick
        ' Toggles rather than picks. If a graph is current, it is cleared to -1. Otherwise the
        ' graph that PixelToGraph reports under the cursor becomes current. The ByRef outputs are
        ' never assigned, so the caller gets back the values it passed in.
        Dim iCurrentGraph As Integer = UserGraphs_GetGraphIndex()
        If iCurrentGraph <> -1 Then
            UserGraphs_SetGraphIndex(-1)
        Else
            iCurrentGraph = UserGraphs_PixelToGraph(CursorX, CursorY)
            UserGraphs_SetGraphIndex(iCurrentGraph)
        End If
    End Sub

    Public Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer Implements GraphInterface.PaintData
        Return -1
    End Function

    Public Function GetPaneType() As Integer Implements GraphInterface.GetPaneType
        Return TYPE_PRESENTATION_GRAPHS
    End Function

    Public Function Redraw() As Integer Implements GraphInterface.Redraw
        Return UserGraphs_Redraw()
    End Function

    Public Function GetGraphRect(ByVal iGraph As Integer) As Rectangle Implements GraphInterface.GetGraphRect
        Dim left, right, top, bottom As Integer
        UserGraphs_GetRectangle(iGraph, left, right, top, bottom)
        GetGraphRect = New Rectangle(left, top, right - left + 1, top - bottom + 1)
    End Function
End Class

''' <summary>
''' The adapter for analog panes. It reports a data cursor, and double-click does nothing.
''' </summary>
Friend Class GraphInterface_Analog
    Implements GraphInterface

    Public Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer Implements GraphInterface.PixelToGraph
        Return AnalogGraphs_PixelToGraph(CursorX, CursorY)
    End Function

    Public Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.PixelToFrame
        Return AnalogGraphs_PixelToFrame(iGraph, iX, iY)
    End Function

    Public Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double Implements GraphInterface.GetValueByMouse
        Dim dValue As Double
        ' The local passed as the third argument is not read afterwards. The result is the return
        ' value of the call.
        Return AnalogGraphs_GetValueByMouse(iX, iY, dValue)
    End Function

    Public Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.DoubleClick
        ' Returns 0 without forwarding anything.
        Return 0
    End Function

    Public Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Zoom
        Return AnalogGraphs_Zoom(iStep, iX, iY)
    End Function

    Public Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Pan
        Return AnalogGraphs_Pan(iState, iX, iY)
    End Function

    Public Function SupportsDataPainting() As Boolean Implements GraphInterface.SupportsDataPainting
        Return False
    End Function

    ''' <summary>
    ''' Returns True here and in the ADD adapter, and in no other adapter.
    ''' </summary>
    Public Function SupportsDataCursor() As Boolean Implements GraphInterface.SupportsDataCursor
        Return True
    End Function

    Public Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iChannel As Integer) Implements GraphInterface.Pick
        ' Outputs are preset to -1 and handed to the channel pick, channel first. Nothing is
        ' marked selected and MainForm is not notified.
        iGraph = -1
        iChannel = -1

        ' Try to pick a channel
        AnalogGraphs_PickChannel(CursorX, CursorY, iChannel, iGraph)
    End Sub

    Public Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer Implements GraphInterface.PaintData
        Return -1
    End Function

    Public Function GetPaneType() As Integer Implements GraphInterface.GetPaneType
        Return TYPE_ANALOG
    End Function

    Public Function Redraw() As Integer Implements GraphInterface.Redraw
        Return AnalogGraphs_Redraw()
    End Function

    Public Function GetGraphRect(ByVal iGraph As Integer) As Rectangle Implements GraphInterface.GetGraphRect
        Dim left, right, top, bottom As Integer
        AnalogGraphs_GetRectangle(iGraph, left, right, top, bottom)
        GetGraphRect = New Rectangle(left, top, right - left + 1, top - bottom + 1)
    End Function
End Class

''' <summary>
''' The same shape as the Analog adapter, forwarding to the ADD graph functions.
''' </summary>
Friend Class GraphInterface_ADD
    Implements GraphInterface

    Public Function PixelToGraph(ByVal CursorX As Integer, ByVal CursorY As Integer) As Integer Implements GraphInterface.PixelToGraph
        Return ADDGraphs_PixelToGraph(CursorX, CursorY)
    End Function

    Public Function PixelToFrame(ByVal iGraph As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.PixelToFrame
        Return ADDGraphs_PixelToFrame(iGraph, iX, iY)
    End Function

    Public Function GetValueByMouse(ByVal iX As Integer, ByVal iY As Integer) As Double Implements GraphInterface.GetValueByMouse
        Dim dValue As Double
        ' As in the Analog adapter, the local passed as the third argument is not read afterwards.
        Return ADDGraphs_GetValueByMouse(iX, iY, dValue)
    End Function

    Public Function DoubleClick(ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.DoubleClick
        Return 0
    End Function

    Public Function Zoom(ByVal iStep As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Zoom
        Return ADDGraphs_Zoom(iStep, iX, iY)
    End Function

    Public Function Pan(ByVal iState As Integer, ByVal iX As Integer, ByVal iY As Integer) As Integer Implements GraphInterface.Pan
        Return ADDGraphs_Pan(iState, iX, iY)
    End Function

    Public Function SupportsDataPainting() As Boolean Implements GraphInterface.SupportsDataPainting
        Return False
    End Function

    Public Function SupportsDataCursor() As Boolean Implements GraphInterface.SupportsDataCursor
        Return True
    End Function

    Public Sub Pick(ByVal CursorX As Integer, ByVal CursorY As Integer, ByRef iGraph As Integer, ByRef iChannel As Integer) Implements GraphInterface.Pick
        ' Channel pick with -1 presets, as in the Analog adapter, and no selection side effects.
        iGraph = -1
        iChannel = -1

        ' Try to pick a channel
        ADDGraphs_PickChannel(CursorX, CursorY, iChannel, iGraph)
    End Sub

    Public Function PaintData(ByVal XValue As Integer, ByVal YValue As Integer, ByVal iGraph As Integer, ByVal iSeries As Integer, ByVal bStarting As Integer) As Integer Implements GraphInterface.PaintData
        Return -1
    End Function

    Public Function GetPaneType() As Integer Implements GraphInterface.GetPaneType
        Return TYPE_ADD_GRAPHS
    End Function

    Public Function Redraw() As Integer Implements GraphInterface.Redraw
        Return ADDGraphs_Redraw()
    End Function

    Public Function GetGraphRect(ByVal iGraph As Integer) As Rectangle Implements GraphInterface.GetGraphRect
        Dim left, right, top, bottom As Integer
        ADDGraphs_GetRectangle(iGraph, left, right, top, bottom)
        GetGraphRect = New Rectangle(left, top, right - left + 1, top - bottom + 1)
    End Function
End Class

Friend Class ViewADDFlags
    Inherits DataViewFlags

    Public Sub New()
        MyBase.New(False)
    End Sub

    Public Overrides Sub RestoreDefaults(ByVal bNotifyDLL As Boolean, ByVal bNotifyUI As Boolean)
        '' ADD Graph types currently have no additional options
    End Sub
End Class

''' <summary>
''' Holds the analysis view's data-type setting and keeps the field, the analysis graph functions
''' and AnalysisForm in step.
''' </summary>
Friend Class ViewAnalysisFlags
    Inherits DataViewFlags

    ''' <summary>
    ''' The last value passed to SetDataTypeToGraph, stored whether or not anyone is notified.
    ''' </summary>
    Private DataTypeToGraph As Integer

    Public Sub New()
        MyBase.New(False)
    End Sub

    Public Overrides Sub RestoreDefaults(ByVal bNotifyDLL As Boolean, ByVal bNotifyUI As Boolean)
        ' The default is 0. The notify flags are passed through, so a reset can update the graph
        ' functions, the form, both or neither.
        SetDataTypeToGraph(0, bNotifyDLL, bNotifyUI)
    End Sub

    Public Sub SetDataTypeToGraph(ByVal value As Integer, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        Dim propname As String
        Dim propval As Object
        Dim iData1, iData2 As Integer
        Dim bData1 As Boolean

        ' The field is updated first and always. The graph functions receive the value boxed as
        ' Object under the property name "DataTypeToGraph".
        DataTypeToGraph = value
        If notifyDLL Then
            propname = "DataTypeToGraph"
            propval = value
            AnalysisGraphs_SetProperty(propname, propval)
        End If

        If notifyUI Then
            ' Reads the form's current setup first and writes it back with only the first item
            ' replaced, so the other two settings survive. The first value read is not used.
            AnalysisForm.GetSetup(iData1, bData1, iData2)
            AnalysisForm.SetSetup(value, bData1, iData2)
        End If
    End Sub
End Class

''' <summary>
''' Two Boolean options for the kinetics graphs. Each one is mirrored by name into the kinetics
''' graph functions and into a MainForm menu check mark.
''' </summary>
Friend Class ViewHTRFlags
    Inherits DataViewFlags

    Private UniformScale As Boolean
    Private ShowValues As Boolean

    Public Sub New()
        MyBase.New(False)
    End Sub

    Public Overrides Sub RestoreDefaults(ByVal bNotifyDLL As Boolean, ByVal bNotifyUI As Boolean)
        ' Both options default to False, and each setter gets the same notify flags.
        SetUniformScale(False, bNotifyDLL, bNotifyUI)
        SetShowValues(False, bNotifyDLL, bNotifyUI)
    End Sub

    Public Sub SetUniformScale(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        Dim propname As String
        Dim propval As Object

        ' Stores the value, then optionally sends "UniformScale" to the kinetics graph functions
        ' and sets the matching menu check, so the graphs and the menu agree.
        UniformScale = value
        If notifyDLL Then
            propname = "UniformScale"
            propval = value
            KinGraphs_SetProperty(propname, propval)
        End If

        If notifyUI Then
            MainForm.mnuSkeletonGraphs_UniformScale.Checked = value
        End If
    End Sub

    Public Sub SetShowValues(ByVal value As Boolean, ByVal notifyDLL As Boolean, ByVal notifyUI As Boolean)
        Dim propname As String
        Dim propval As Object

        ' Follows the same pattern as SetUniformScale, using the "ShowValues" property and its own
        ' menu item.
        ShowValues = value
        If notifyDLL Then
            propname = "ShowValues"
            propval = value
            KinGraphs_SetProperty(propname, propval)
        End If

        If notifyUI Then
            MainForm.mnuSkeletonGraphs_ShowValues.Checked = value
        End If
    End Sub
End Class
