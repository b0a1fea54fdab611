' Shows every event and cycle, with the frames where each occurs, as a tree built from the Events_
' query functions. RefreshMe rebuilds the whole tree. It runs at construction, whenever the main
' marker set changes (through the subscription), and when Refresh is clicked. Each event or cycle
' node and its child frame nodes share a colour taken from that item's ColorR, ColorG and ColorB
' properties.
Imports System.Drawing
Imports System.Windows.Forms
Imports System

Partial Friend Class EventsSummary
    Inherits SmartForm

    '*****************************************************************
    Public Sub New()
        InitializeComponent()

        RefreshMe()

        ' The tree is filled once before subscribing, so the form shows current data even if the
        ' marker set never changes.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)

    End Sub

    '*****************************************************************
    Public Sub RefreshMe()

        ' BeginUpdate and EndUpdate suppress repainting while the tree is cleared and rebuilt, so
        ' it is drawn once at the end.
        m_SummaryTree.BeginUpdate()

        ' Clearing first makes each refresh replace the tree instead of appending, so repeated
        ' refreshes never duplicate nodes.
        m_SummaryTree.Nodes.Clear()

        Dim RootNode_Events As TreeNode = m_SummaryTree.Nodes.Add("Events")
        Dim RootNode_Cycles As TreeNode
        '
        ' Events...
        Dim iNumEvents As Integer = Events_GetNumberOfEvents()
        For iEventIndex As Integer = 0 To iNumEvents - 1

            Dim oProperty As Object = Nothing
            ' Properties come back through a ByRef Object argument, so each one is converted where
            ' it is used.
            Events_GetEventProperty(iEventIndex, "Name", oProperty)
            Dim EventNode As TreeNode = RootNode_Events.Nodes.Add(oProperty.ToString())

            Dim iNumInstances As Integer = Events_GetNumberOfEventInstances(iEventIndex)

            '
            ' Get the color
            Dim [oR] As Object = Nothing
            Dim oG As Object = Nothing
            Dim oB As Object = Nothing

            Events_GetEventProperty(iEventIndex, "ColorR", [oR])
            Events_GetEventProperty(iEventIndex, "ColorG", oG)
            Events_GetEventProperty(iEventIndex, "ColorB", oB)
            ' CInt converts each component, and Color.FromArgb throws if any component falls
            ' outside 0 to 255.
            EventNode.ForeColor = System.Drawing.Color.FromArgb(CInt([oR]), CInt(oG), CInt(oB))

            For iInstanceIndex As Integer = 0 To iNumInstances - 1

                '
                ' Get the frame
                Dim iFrame As Integer = Events_GetEventInstance(iEventIndex, iInstanceIndex)

                ' Frames are zero-based internally and shown one-based, so frame 0 appears as
                ' "Frame 1".
                Dim FrameNode As TreeNode = EventNode.Nodes.Add("Frame " & (iFrame + 1))
                FrameNode.ForeColor = System.Drawing.Color.FromArgb(CInt([oR]), CInt(oG), CInt(oB))

            Next iInstanceIndex
        Next iEventIndex

        RootNode_Cycles = m_SummaryTree.Nodes.Add("Cycles")
        ' Cycles...
        Dim iNumCycles As Integer = Events_GetNumberOfCycles()
        For iCycleIndex As Integer = 0 To iNumCycles - 1

            Dim oProperty As Object = Nothing
            Events_GetCycleProperty(iCycleIndex, "Name", oProperty)
            Dim CycleNode As TreeNode = RootNode_Cycles.Nodes.Add(oProperty.ToString())

            Dim iNumInstances As Integer = Events_GetNumberOfCycleInstances(iCycleIndex)

            '
            ' Get the color
            Dim [oR] As Object = Nothing
            Dim oG As Object = Nothing
            Dim oB As Object = Nothing

            Events_GetCycleProperty(iCycleIndex, "ColorR", [oR])
            Events_GetCycleProperty(iCycleIndex, "ColorG", oG)
            Events_GetCycleProperty(iCycleIndex, "ColorB", oB)
            CycleNode.ForeColor = System.Drawing.Color.FromArgb(CInt([oR]), CInt(oG), CInt(oB))

            For iInstanceIndex As Integer = 0 To iNumInstances - 1

                '
                ' Get the frames
                Dim iFrameStart As Integer
                Dim iFrameEnd As Integer

                ' The start and end frames are returned through ByRef arguments.
                Events_GetCycleInstance(iCycleIndex, iInstanceIndex, iFrameStart, iFrameEnd)

                ' Both ends are shown one-based, so a cycle from frame 9 to frame 19 reads "Frames
                ' 10 to 20".
                Dim FrameNode As TreeNode = CycleNode.Nodes.Add("Frames " & (iFrameStart + 1) & " to " & (iFrameEnd + 1))
                FrameNode.ForeColor = System.Drawing.Color.FromArgb(CInt([oR]), CInt(oG), CInt(oB))

            Next iInstanceIndex
        Next iCycleIndex

        ' Expanding everything makes every instance visible without clicking, since the tree is
        ' rebuilt collapsed on each refresh.
        m_SummaryTree.ExpandAll()
        m_SummaryTree.EndUpdate()

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshMe()

    End Sub

End Class
