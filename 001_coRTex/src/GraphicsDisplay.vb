' Hosts four graphics panes in the halves of two nested split containers under a main one,
' arranges them into eight layouts or shows one alone, and binds each pane to a display type whose
' renderer draws into the pane's window handle or into a child control. Each slot of
' m_gPaneContainers holds its current pane in Tag, and all index lookups read those Tags, so after
' a layout change a slot may hold another pane, which keeps its own m_ContextID. Paint, resize and
' mouse events resolve to a slot and dispatch on that slot's major type. Option Compare Text makes
' string comparisons here ignore case.
Option Compare Text

''' <summary>
''' Pane_1 to Pane_4 are used as GraphicsPane objects (their m_ContextID and Clear are called).
''' Layout changes move these same four objects between container slots and never create new panes.
''' </summary>
Friend Class GraphicsDisplay
    Inherits MyUserControl

    ' Number of panes in display
    Public Const NUM_PANES = 4
    ''' <summary>
    ''' Sentinel returned when a pane or type lookup fails. It is negative, so the "&gt; 0" test in
    ''' DataTypeIsDisplayed rejects it. SetSelectedPaneIndex, UnbindPaneByIndex and BindPane exit
    ''' early on it; passing it to GetPaneByIndex would index the array at -99 and throw.
    ''' </summary>
    Public Const PANE_NONE As Integer = -99
    ''' <summary>
    ''' Index 0 means "whichever pane is selected" in GetPaneByIndex, which is why slot 0 of
    ''' m_gPaneContainers stays Nothing and the real slots run from 1 to NUM_PANES.
    ''' </summary>
    Public Const SEL_PANE = 0

    ' Width of black border around pane
    Const OUTLINE_WIDTH = 2

    ' Array of pane controls containing graphics panes
    Private m_gPaneContainers(NUM_PANES) As System.Windows.Forms.Panel

    ' The currently selected pane (pane with orange border around it)
    Private m_SelectedPane As GraphicsPane = Nothing

    ''' <summary>
    ''' Set only while ChangePaneConfiguration isolates a single pane through iToggleActivePane, and
    ''' cleared again by any ordinary configuration change.
    ''' </summary>
    Private m_bOnePane As Boolean = False
    ''' <summary>
    ''' Last applied layout. RemapPanes receives it as the old layout, so it must be stored only
    ''' after the panes have been moved for the new one.
    ''' </summary>
    Private m_PaneConfiguration As PaneConfiguration


    ''' <summary>
    ''' GetPaneMapping picks its row with retVal.Item(newConfig), so each member's position
    ''' (SinglePane = 0 through FourPanes = 7) must match the row order there. Reordering or
    ''' inserting members would select wrong mappings.
    ''' </summary>
    Public Enum PaneConfiguration
        SinglePane
        TopBottom
        LeftRight
        SplitTop
        SplitBottom
        SplitLeft
        SplitRight
        FourPanes
    End Enum


    ''' <summary>
    ''' Panel that carries the binding state of one display slot. The state moves with the panel
    ''' object when RemapPanes reparents it.
    ''' </summary>
    Private Class GraphicsPane
        Inherits Panel

        ''' <summary>
        ''' -1 marks a pane with no renderer context; the GraphicsDisplay constructor assigns 1 to 4
        ''' right after creation.
        ''' </summary>
        Public Sub New()
            m_ContextID = -1
        End Sub

        ''' <summary>
        ''' Full type code of the bound display. BindPane may store negative codes; every dispatch
        ''' in this class reduces the code with GetMajorType or Math.Abs.
        ''' </summary>
        Public m_dataType As Integer
        ''' <summary>
        ''' Extra qualifier such as a plugin type name or backdrop device. BindPane compares it
        ''' together with m_dataType to decide whether a rebind changes anything.
        ''' </summary>
        Public m_dataTypeEx As String
        ''' <summary>
        ''' Child object hosted for the binding (video window, plugin, DocControl, WebControl or sky
        ''' pane). UnbindPaneByIndex and the content getters and setters read it back.
        ''' </summary>
        Public m_dataTypeControl As Object
        ''' <summary>
        ''' Renderer context number, fixed per pane object. Because it travels with the pane through
        ''' RemapPanes, a 3D view keeps its context even when its slot number changes.
        ''' </summary>
        Public m_ContextID As Integer

        ' Clear the pane
        Public Sub Clear()
            ' Resets only the binding fields; it neither removes child controls nor releases
            ' renderers. UnbindPaneByIndex does both before calling it.
            m_dataType = TYPE_EMPTY
            m_dataTypeEx = Nothing
            m_dataTypeControl = Nothing
        End Sub


    End Class

   
    ''' <summary>
    ''' Order matters: slots must exist before their Tags are set, and Tags before anything calls
    ''' GetPaneByIndex. Paint and Resize handlers are not attached here, so panes do not redraw
    ''' through GraphicsPane_Paint until InitHandlers is called.
    ''' </summary>
    Public Sub New()
        ' Initialize the form
        InitializeComponent()


        ' Setup the array of pane control containers
        m_gPaneContainers(0) = Nothing
        ' Slots 1 and 3 are the two halves of SplitContainer_Panes_1_3, and slots 2 and 4 are the
        ' two halves of SplitContainer_Panes_2_4. The layout code and GetPaneMapping rely on this
        ' numbering.
        m_gPaneContainers(1) = SplitContainer_Panes_1_3.Panel1
        m_gPaneContainers(2) = SplitContainer_Panes_2_4.Panel1
        m_gPaneContainers(3) = SplitContainer_Panes_1_3.Panel2
        m_gPaneContainers(4) = SplitContainer_Panes_2_4.Panel2

        ' Setup the Tags of the controls to contain the appropriate
        ' control array elements
        m_gPaneContainers(1).Tag = Pane_1
        ' Each container's Tag names the pane it currently holds. RemapPanes rewrites these Tags
        ' when panes move, so code must not assume that slot N holds Pane_N.
        m_gPaneContainers(2).Tag = Pane_2
        m_gPaneContainers(3).Tag = Pane_3
        m_gPaneContainers(4).Tag = Pane_4

        ' Context IDs are tied to the pane objects, not to the slots, so they stay with a pane
        ' wherever it is later placed.
        Pane_1.m_ContextID = 1
        Pane_2.m_ContextID = 2
        Pane_3.m_ContextID = 3
        Pane_4.m_ContextID = 4

        ' Clear all panes
        Pane_1.Clear()
        ' After Clear every pane reports TYPE_EMPTY, so the first UnbindPaneByIndex returns at
        ' once and the first BindPane has nothing to release.
        Pane_2.Clear()
        Pane_3.Clear()
        Pane_4.Clear()

        ' Subscribe to evart dll main marker set changed event
        '  This event occurs when the data source that is being displayed or the frame number on the
        '  current data source changed
        Global.coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf MainMarkerSetChanged_Handler)

    End Sub

    ''' <summary>
    ''' RemoveHandler does nothing for a delegate that is not attached, which lets InitHandlers call
    ''' this before any handlers exist.
    ''' </summary>
    Private Sub RemoveHandlers()
        ' Remove the event handlers
        RemoveHandler Pane_1.Paint, AddressOf GraphicsPane_Paint
        RemoveHandler Pane_2.Paint, AddressOf GraphicsPane_Paint
        RemoveHandler Pane_3.Paint, AddressOf GraphicsPane_Paint
        RemoveHandler Pane_4.Paint, AddressOf GraphicsPane_Paint

        RemoveHandler Pane_1.Resize, AddressOf GraphicsPane_Resize
        RemoveHandler Pane_2.Resize, AddressOf GraphicsPane_Resize
        RemoveHandler Pane_3.Resize, AddressOf GraphicsPane_Resize
        RemoveHandler Pane_4.Resize, AddressOf GraphicsPane_Resize

    End Sub

    ''' <summary>
    ''' Every call adds another subscription. Calling it twice without RemoveHandlers in between
    ''' would run GraphicsPane_Paint and GraphicsPane_Resize twice per event.
    ''' </summary>
    Private Sub AddHandlers()
        ' Setup the event handlers
        AddHandler Pane_1.Paint, AddressOf GraphicsPane_Paint
        AddHandler Pane_2.Paint, AddressOf GraphicsPane_Paint
        AddHandler Pane_3.Paint, AddressOf GraphicsPane_Paint
        AddHandler Pane_4.Paint, AddressOf GraphicsPane_Paint

        AddHandler Pane_1.Resize, AddressOf GraphicsPane_Resize
        AddHandler Pane_2.Resize, AddressOf GraphicsPane_Resize
        AddHandler Pane_3.Resize, AddressOf GraphicsPane_Resize
        AddHandler Pane_4.Resize, AddressOf GraphicsPane_Resize

    End Sub

    ''' <summary>
    ''' Removing before adding leaves exactly one Paint and one Resize subscription per pane,
    ''' however often this is called.
    ''' </summary>
    Public Sub InitHandlers()
        RemoveHandlers()
        AddHandlers()
    End Sub
    '=================================================================================================
    ' UTILITY
    '=================================================================================================

    Public Shared Function ConfigToString(ByRef iConfig As PaneConfiguration) As String
        ' Each enum member overwrites this initial text. Only a value outside the eight members
        ' returns it, and StringToConfig maps it to TopBottom.
        Dim strConfig As String = "2 Panes (bottom/top)"

        Select Case iConfig
            Case PaneConfiguration.SinglePane
                strConfig = "1 Pane"
            Case PaneConfiguration.TopBottom
                strConfig = "2 Panes: Top/Bottom"
            Case PaneConfiguration.LeftRight
                strConfig = "2 Panes: Left/Right"
            Case PaneConfiguration.SplitTop
                strConfig = "3 Panes: Split Top"
            Case PaneConfiguration.SplitBottom
                strConfig = "3 Panes: Split Bottom"
            Case PaneConfiguration.SplitLeft
                strConfig = "3 Panes: Split Left"
            Case PaneConfiguration.SplitRight
                strConfig = "3 Panes: Split Right"
            Case PaneConfiguration.FourPanes
                strConfig = "4 Panes"
        End Select

        Return strConfig
    End Function

    ''' <summary>
    ''' Accepts both label styles, and Option Compare Text makes the match ignore case, so "3 Panes
    ''' (Split top)" and "3 panes (split top)" both give SplitTop. Unrecognised text, including an
    ''' empty string, leaves SinglePane. Every string ConfigToString produces maps back to the same
    ''' member.
    ''' </summary>
    Public Shared Function StringToConfig(ByRef strType As String) As PaneConfiguration
        Dim iConfig As PaneConfiguration = PaneConfiguration.SinglePane

        Select Case strType
            Case "1 Pane"
                iConfig = PaneConfiguration.SinglePane
            Case "2 Panes (bottom/top)", "2 Panes: Top/Bottom"
                iConfig = PaneConfiguration.TopBottom
            Case "2 Panes (left/right)", "2 Panes: Left/Right"
                iConfig = PaneConfiguration.LeftRight
            Case "3 Panes (Split top)", "3 Panes: Split Top"
                iConfig = PaneConfiguration.SplitTop
            Case "3 Panes (split bottom)", "3 Panes: Split Bottom"
                iConfig = PaneConfiguration.SplitBottom
            Case "3 Panes (split left)", "3 Panes: Split Left"
                iConfig = PaneConfiguration.SplitLeft
            Case "3 Panes (split right)", "3 Panes: Split Right"
                iConfig = PaneConfiguration.SplitRight
            Case "4 Panes"
                iConfig = PaneConfiguration.FourPanes
        End Select


        Return iConfig
    End Function
    ' Gets the currently selected pane index
    Public Function GetSelectedPaneIndex() As Integer
        'Convert the selected pane to its container index
        Return GetPanelIndexFromPane(m_SelectedPane, True)
    End Function

    ' Sets the selected pane to the given index
    Public Sub SetSelectedPaneIndex(index As Integer)
        ' A failed index lookup upstream arrives here as PANE_NONE and leaves the selection
        ' unchanged. Other values must lie between 0 and NUM_PANES, or the array lookup throws.
        If (index = GraphicsDisplay.PANE_NONE) Then Exit Sub

        ' Find the graphics pane object associated with the
        '  given pane index and make that the selected pane
        Dim prevPane As GraphicsPane = GetGraphicsPaneByIndex(GraphicsDisplay.SEL_PANE)
        ' prevPane was read through SEL_PANE on the previous line, before m_SelectedPane changes.
        ' Reading it after the assignment would return the new pane, and the old orange border
        ' would never be erased.
        Dim newPane As GraphicsPane = GetGraphicsPaneByIndex(index)

        m_SelectedPane = newPane

        ' Put a black background behind the graphic
        '  ( setting erase background to false will give the graphic a black background)
        If (prevPane IsNot Nothing) Then prevPane.Parent.Invalidate(False)
        ' The border is painted by SplitContainer_Paint on the parent container panel, so the
        ' parents are invalidated. Invalidate(False) does not repaint the graphics pane itself.
        If (newPane IsNot Nothing) Then newPane.Parent.Invalidate(False)

        ' Notify plugins of the new selected pane
        m_PluginManager.SendMessageToPlugins("SelectedPaneChanged", CStr(index), Nothing)

        ' These two windows are refreshed only when visible, so hidden dialogs do no work on every
        ' selection change.
        If (frm3DPopup.Visible) Then frm3DPopup.UpdateViewSelection()

        If (AdditionalCapturesDialog.Visible) Then AdditionalCapturesDialog.RefreshMe(-1)

    End Sub

    Public Function GetOnePane() As Boolean
        Return m_bOnePane
    End Function

    ' Returns the current configuration of the panes
    Public Function GetPaneConfig() As PaneConfiguration
        ' After a one-pane toggle this still names the full layout that was requested, not a
        ' single-pane layout.
        Return m_PaneConfiguration
    End Function

    ' Returns the Panel given an index
    Public Function GetPaneByIndex(ByVal iPanel As Integer) As Panel
        ' Index 0 returns the selected pane, which is Nothing until the first selection. Indexes 1
        ' to 4 return whatever pane the slot's Tag currently holds. For example, after a change
        ' from TopBottom to SplitRight, slot 2 holds the pane that was in slot 1.
        If iPanel = GraphicsDisplay.SEL_PANE Then
            Return m_SelectedPane
        Else
            Return CType(m_gPaneContainers(iPanel).Tag, Panel)
        End If
    End Function

    ''' <summary>
    ''' The type must be displayed. Otherwise GetIndexOfDataType yields PANE_NONE and the lookup
    ''' throws; DataTypeIsDisplayed checks this before calling.
    ''' </summary>
    Public Function GetPaneByDataType(ByVal iType As Integer) As Panel
        Return GetPaneByIndex(GetIndexOfDataType(iType))
    End Function

    Public Function GetPaneDataType(index As Integer) As Integer
        Return GetGraphicsPaneByIndex(index).m_dataType
    End Function

    Public Function GetPaneDataTypeExtension(index As Integer) As String
        Return GetGraphicsPaneByIndex(index).m_dataTypeEx
    End Function

    ''' <summary>
    ''' Matches the full type code, not the major type, and scans slots 1 to 4 in order. If a type
    ''' is bound twice, the lower slot wins. Searching for TYPE_EMPTY finds the first unbound slot.
    ''' </summary>
    Public Function GetIndexOfDataType(type As Integer) As Integer
        For i = 1 To NUM_PANES
            If (GetPaneDataType(i) = type) Then Return i
        Next
        Return PANE_NONE
    End Function

    ''' <summary>
    ''' The "&gt; 0" test keeps PANE_NONE away from GetPaneByDataType. Visible is then false when
    ''' the pane or any ancestor is hidden, so a pane whose splitter half is collapsed counts as not
    ''' displayed even though it is still bound.
    ''' </summary>
    Public Function DataTypeIsDisplayed(type As Integer) As Boolean
        If (GetIndexOfDataType(type) > 0) Then
            If (GetPaneByDataType(type).Visible = True) Then Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Reading Handle creates the window handle if the pane has none yet, so renderers always
    ''' receive a valid handle.
    ''' </summary>
    Public Function GetPaneHandleByIndex(index As Integer) As IntPtr
        Return GetPaneByIndex(index).Handle
    End Function

    Public Function GetPaneHandleByDataType(type As Integer) As IntPtr
        Return GetPaneByDataType(type).Handle
    End Function

    Public Function GetPaneContextByIndex(index As Integer) As Integer
        Return GetGraphicsPaneByIndex(index).m_ContextID
    End Function

    Public Function GetPaneContextByDataType(type As Integer) As Integer
        Return GetGraphicsPaneByDataType(type).m_ContextID
    End Function

    ''' <summary>
    ''' Tags only ever hold GraphicsPane objects, so this cast succeeds. With SEL_PANE and no
    ''' selection it returns Nothing, and callers that read a field from the result then throw.
    ''' </summary>
    Private Function GetGraphicsPaneByIndex(index As Integer) As GraphicsPane
        Return CType(GetPaneByIndex(index), GraphicsPane)
    End Function

    Private Function GetGraphicsPaneByDataType(type As Integer) As GraphicsPane
        Return CType(GetPaneByDataType(type), GraphicsPane)
    End Function
    ' Retrieves the distances between the edges of the splitters
    Public Sub GetSplitterDistances(ByVal intArr() As Integer)
        ' intArr must hold at least three elements. The order (0 main, 1 Panes_1_3, 2 Panes_2_4)
        ' is the same order used by splitterFractions in ChangePaneConfiguration and by the
        ' conversion methods.
        intArr(0) = SplitContainer_MainDisplay.SplitterDistance
        intArr(1) = SplitContainer_Panes_1_3.SplitterDistance
        intArr(2) = SplitContainer_Panes_2_4.SplitterDistance
    End Sub

    ''' <summary>
    ''' Each fraction is the splitter distance divided by that container's own length along its
    ''' split axis. A Horizontal splitter stacks its panels, so Height is used. For example,
    ''' distance 240 in a Horizontal container 600 high gives 0.4.
    ''' </summary>
    Public Sub GetSplitterFractions(ByVal sngArr() As Single)
        Dim splitterArray As SplitContainer() = {SplitContainer_MainDisplay,
                                                  SplitContainer_Panes_1_3,
                                                  SplitContainer_Panes_2_4}

        For i = 0 To 2
            Dim totalSize As Single
            If (splitterArray(i).Orientation = Orientation.Horizontal) Then
                totalSize = splitterArray(i).Height
            Else
                totalSize = splitterArray(i).Width
            End If

            ' Guards a container that has not been laid out yet. Single division by zero would
            ' give Infinity or NaN rather than throw, so without this guard those values would be
            ' stored.
            If (totalSize = 0) Then
                sngArr(i) = 0
            Else
                sngArr(i) = splitterArray(i).SplitterDistance / totalSize
            End If
        Next
    End Sub

    ' Given a pane configuration and array containing the fractions
    ' of the splitters on the longest side, convert the fractions
    ' to distances
    Public Sub ConvertPaneFractionsToDistances(ByRef iConfiguration As PaneConfiguration,
                                                ByVal splitterFractions() As Single, ByRef splitterDistances() As Integer)
        ' Scales fractions by SplitContainer_MainDisplay's width or height, choosing the axis per
        ' layout, and writes only the entries that layout uses. For example, FourPanes with {0.5,
        ' 0.25, 0.75} on a 1000x800 main display gives {500, 200, 600}. The Single-to-Integer
        ' assignments round to the nearest whole number.
        Try
            Select Case iConfiguration
                Case PaneConfiguration.SinglePane
                    ' Do nothing
                Case PaneConfiguration.TopBottom
                    splitterDistances(1) = splitterFractions(1) * SplitContainer_MainDisplay.Height
                Case PaneConfiguration.LeftRight
                    splitterDistances(1) = splitterFractions(1) * SplitContainer_MainDisplay.Width
                Case PaneConfiguration.SplitTop
                    splitterDistances(0) = splitterFractions(0) * SplitContainer_MainDisplay.Height
                    splitterDistances(1) = splitterFractions(1) * SplitContainer_MainDisplay.Width
                Case PaneConfiguration.SplitBottom
                    splitterDistances(0) = splitterFractions(0) * SplitContainer_MainDisplay.Height
                    splitterDistances(2) = splitterFractions(2) * SplitContainer_MainDisplay.Width
                Case PaneConfiguration.SplitLeft
                    splitterDistances(0) = splitterFractions(0) * SplitContainer_MainDisplay.Width
                    splitterDistances(1) = splitterFractions(1) * SplitContainer_MainDisplay.Height
                Case PaneConfiguration.SplitRight
                    splitterDistances(0) = splitterFractions(0) * SplitContainer_MainDisplay.Width
                    splitterDistances(2) = splitterFractions(2) * SplitContainer_MainDisplay.Height
                Case PaneConfiguration.FourPanes
                    splitterDistances(0) = splitterFractions(0) * SplitContainer_MainDisplay.Width
                    splitterDistances(1) = splitterFractions(1) * SplitContainer_MainDisplay.Height
                    splitterDistances(2) = splitterFractions(2) * SplitContainer_MainDisplay.Height
            End Select
        Catch ex As System.Exception
            ' Any exception, such as a too-short array, is reported and the entries not yet
            ' written keep their previous values.
            MessageBox.Show("ConvertPaneFractionsToDistances exception =  " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Inverse of ConvertPaneFractionsToDistances for the same layout and axes. Every fraction is
    ''' relative to SplitContainer_MainDisplay's size, and untouched entries keep their values.
    ''' </summary>
    Public Sub ConvertPaneDistancesToFractions(ByRef iConfiguration As PaneConfiguration,
                                               ByVal splitterDistances() As Integer, ByRef splitterFractions() As Single)
        Try
            Select Case iConfiguration
                Case PaneConfiguration.SinglePane
                    ' Do nothing
                Case PaneConfiguration.TopBottom
                    ' Converting both operands gives a Single quotient. A zero main-display
                    ' dimension yields Infinity or NaN instead of an exception.
                    splitterFractions(1) = CSng(splitterDistances(1)) / CSng(SplitContainer_MainDisplay.Height)
                Case PaneConfiguration.LeftRight
                    splitterFractions(1) = CSng(splitterDistances(1)) / CSng(SplitContainer_MainDisplay.Width)
                Case PaneConfiguration.SplitTop
                    splitterFractions(0) = CSng(splitterDistances(0)) / CSng(SplitContainer_MainDisplay.Height)
                    splitterFractions(1) = CSng(splitterDistances(1)) / CSng(SplitContainer_MainDisplay.Width)
                Case PaneConfiguration.SplitBottom
                    splitterFractions(0) = CSng(splitterDistances(0)) / CSng(SplitContainer_MainDisplay.Height)
                    splitterFractions(2) = CSng(splitterDistances(2)) / CSng(SplitContainer_MainDisplay.Width)
                Case PaneConfiguration.SplitLeft
                    splitterFractions(0) = CSng(splitterDistances(0)) / CSng(SplitContainer_MainDisplay.Width)
                    splitterFractions(1) = CSng(splitterDistances(1)) / CSng(SplitContainer_MainDisplay.Height)
                Case PaneConfiguration.SplitRight
                    splitterFractions(0) = CSng(splitterDistances(0)) / CSng(SplitContainer_MainDisplay.Width)
                    splitterFractions(2) = CSng(splitterDistances(2)) / CSng(SplitContainer_MainDisplay.Height)
                Case PaneConfiguration.FourPanes
                    splitterFractions(0) = CSng(splitterDistances(0)) / CSng(SplitContainer_MainDisplay.Width)
                    splitterFractions(1) = CSng(splitterDistances(1)) / CSng(SplitContainer_MainDisplay.Height)
                    splitterFractions(2) = CSng(splitterDistances(2)) / CSng(SplitContainer_MainDisplay.Height)
            End Select
        Catch ex As System.Exception
            MessageBox.Show("ConvertPaneFractionsToDistances exception =  " & ex.ToString)
        End Try
    End Sub

    '=========================================================================================================
    'GRAPHICS EVENTS
    '=========================================================================================================
    ' Place a black outline around each split container
    Private Sub SplitContainer_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer_Panes_1_3.Panel1.Paint, SplitContainer_Panes_1_3.Panel2.Paint, SplitContainer_Panes_2_4.Panel1.Paint, SplitContainer_Panes_2_4.Panel2.Paint
        ' Handles Paint for the four container panels, not the graphics panes. It draws the frame
        ' in the OUTLINE_WIDTH gap that RemapPanes leaves around each pane.
        Dim con As Control = CType(sender, Control)
        ' The default colour matches the container's background, so an unselected frame blends in
        ' and only the selected container shows a visible border.
        Dim pen As New Pen(con.BackColor)

        ' If container is selected then draw with selected color
        If (m_SelectedPane IsNot Nothing) AndAlso
            (con Is m_SelectedPane.Parent) Then
            ' Applied only when this container is the parent of the selected pane, so exactly one
            ' frame is orange at a time.
            pen.Color = Color.FromArgb(240, 169, 34)
        End If

        ' Outline rectangle
        For i = 0 To OUTLINE_WIDTH - 1
            ' DrawRectangle covers width + 1 pixels, hence the -1. Each pass insets by i, so
            ' passes 0 and 1 form a 2-pixel frame. For a 200x100 container, pass 0 draws
            ' (0,0,199,99) and pass 1 draws (1,1,197,97).
            e.Graphics.DrawRectangle(pen, New Rectangle(i, i, con.Width - 2 * i - 1, con.Height - 2 * i - 1))
        Next
        ' The pen is created on every paint, so it is disposed here to release its GDI resource.
        pen.Dispose()
    End Sub

    ' New scheme to draw the pane backgrounds.
    Private Sub GraphicsPane_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        ' Reason 1 marks a paint. Only a resize (reason 2) makes a video pane refit its window.
        Graphics_Redraw(sender, 1)
    End Sub

    ' Resizes the pane
    Public Sub GraphicsPane_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Reason 2 makes Graphics_Redraw call ViewVideo_RefitWindow for video panes before drawing
        ' the frame.
        Graphics_Redraw(sender, 2)
    End Sub


    ''' <summary>
    ''' Sets the displayed frame, then redraws the slot's content by major type: video draws
    ''' directly, 2D draws its frame, and 3D and graph types queue a redraw request. Plugins are
    ''' told to draw afterwards, even if the drawing failed.
    ''' </summary>
    Private Sub Graphics_Redraw(sender As Object, iReason As Integer)
        ' When graphics are disabled, nothing is drawn and plugins receive no "Draw" message
        ' either.
        If Not MainForm.m_bGraphicsEnabled Then Exit Sub

        ' A sender that is not a pane (or a child of one) yields PANE_NONE. GetPaneDataType then
        ' throws inside the Try below, and the error is reported in a message box.
        Dim index As Integer = GetPanelIndexFromPane(sender)

        ' Declared outside the Try so the plugin message after it can use the frame number. It
        ' stays 0 if MainDisplay_GetFrameNumber throws.
        Dim iCurFrame As Integer
        Dim iMarkerSet As Integer

        Try

            ' Redraw the bitmap data's current frame number
            iCurFrame = MainDisplay_GetFrameNumber()
            ' Runs on every paint or resize of any pane, before the type-specific drawing.
            SetDisplayedFrame(iCurFrame)


            ' Depending upon the type of bitmap/model to be displayed for the current pane
            ' set the bitmap/model to be displayed in the pane.
            Select Case GetMajorType(GetPaneDataType(index))

                ' Major types not listed here (empty, plugin, document, web and so on) draw
                ' nothing; their child controls paint themselves.
                Case TYPE_AVI
                    If (iReason = 2) Then ViewVideo_RefitWindow()
                    ViewVideo_DrawFrame(iCurFrame)

                Case TYPE_2D
                    TwoDDisplay_DrawFrame(iMarkerSet, 1)

                Case TYPE_3D
                    ' 3D and graph panes only request a redraw through MainDisplay rather than
                    ' drawing inside the paint handler.
                    MainDisplay_RequestRedrawType(TYPE_3D)

                Case TYPE_XYZ_GRAPHS
                    MainDisplay_RequestRedrawType(TYPE_XYZ_GRAPHS)

                Case TYPE_ANALYSIS_GRAPHS
                    MainDisplay_RequestRedrawType(TYPE_ANALYSIS_GRAPHS)

                Case TYPE_ANALOG
                    MainDisplay_RequestRedrawType(TYPE_ANALOG)

                Case TYPE_ADD_GRAPHS
                    MainDisplay_RequestRedrawType(TYPE_ADD_GRAPHS)

                Case TYPE_KINETICS_GRAPHS
                    MainDisplay_RequestRedrawType(TYPE_KINETICS_GRAPHS)

                Case TYPE_PRESENTATION_GRAPHS
                    MainDisplay_RequestRedraw2(TYPE_PRESENTATION_GRAPHS, 6)

            End Select

        Catch ex As System.Exception
            MessageBox.Show("Panel Paint exception thrown = " & ex.ToString)

        End Try

        ' Notify any plugins that need to update during a redraw
        m_PluginManager.SendMessageToPlugins("Draw", Str(iCurFrame), Nothing)

    End Sub

    ' If we get an update to one of the current graphs, quietly redraw our displays with the new graph info
    Private Sub MainMarkerSetChanged_Handler()
        ' Runs whenever the marker-set event fires. It only requests a redraw and does not paint
        ' panes directly.
        MainDisplay_RequestRedrawReason(2)
    End Sub

    '=========================================================================================================

    Public Sub ChangePaneConfiguration(ByRef iConfiguration As PaneConfiguration,
                                       Optional ByVal splitterFractions() As Single = Nothing,
                                       Optional ByRef iToggleActivePane As Short = 0)
        ' Prevent the user from seeing the rearrangement as the containers are being moved
        SplitContainer_MainDisplay.Hide()

        ' Toggle mode only collapses splitter halves to show one slot; it neither remaps nor
        ' unbinds. Other panes keep their bindings and reappear when a layout is applied with
        ' iToggleActivePane = 0. Values must be 1 to 4, since the value is used as a slot index.
        If (iToggleActivePane > 0) Then
            m_bOnePane = True
            m_SelectedPane = GetGraphicsPaneByIndex(iToggleActivePane)

            ' Set the onePane button correctly
            MainForm.ToolStripMenuItem_Layouts_Toggle_One_Pane.Checked = (m_bOnePane AndAlso iConfiguration <> PaneConfiguration.SinglePane)

            ' Slots 1 and 3 sit on MainDisplay's Panel1 side and slots 2 and 4 on its Panel2 side.
            ' Isolating a slot therefore collapses the other main half and the sibling half of its
            ' nested container.
            Select Case iToggleActivePane
                Case 1
                    ' Pane 1 only
                    SplitContainer_MainDisplay.Panel1Collapsed = False
                    SplitContainer_Panes_1_3.Panel1Collapsed = False
                    SplitContainer_Panes_1_3.Panel2Collapsed = True
                    SplitContainer_MainDisplay.Panel2Collapsed = True
                    SplitContainer_Panes_2_4.Panel1Collapsed = True
                    SplitContainer_Panes_2_4.Panel2Collapsed = True

                Case 2
                    ' Pane 2 only
                    SplitContainer_MainDisplay.Panel1Collapsed = True
                    SplitContainer_Panes_1_3.Panel1Collapsed = True
                    SplitContainer_Panes_1_3.Panel2Collapsed = True
                    SplitContainer_MainDisplay.Panel2Collapsed = False
                    SplitContainer_Panes_2_4.Panel1Collapsed = False
                    SplitContainer_Panes_2_4.Panel2Collapsed = True

                Case 3
                    ' Pane 3 only
                    SplitContainer_MainDisplay.Panel1Collapsed = False
                    SplitContainer_Panes_1_3.Panel1Collapsed = True
                    SplitContainer_Panes_1_3.Panel2Collapsed = False
                    SplitContainer_MainDisplay.Panel2Collapsed = True
                    SplitContainer_Panes_2_4.Panel1Collapsed = True
                    SplitContainer_Panes_2_4.Panel2Collapsed = True

                Case 4
                    ' Pane 4 only
                    SplitContainer_MainDisplay.Panel1Collapsed = True
                    SplitContainer_Panes_1_3.Panel1Collapsed = True
                    SplitContainer_Panes_1_3.Panel2Collapsed = True
                    SplitContainer_MainDisplay.Panel2Collapsed = False
                    SplitContainer_Panes_2_4.Panel1Collapsed = True
                    SplitContainer_Panes_2_4.Panel2Collapsed = False

            End Select

            ' The requested layout is stored even though one pane is shown. A later call with the
            ' same layout and no toggle therefore skips remapping in RemapPanes and only restores
            ' the collapse states.
            m_PaneConfiguration = iConfiguration
            ' Unlike the normal branch, this does not call RefreshFromPanes, because no pane
            ' changed slot or binding.
            If (m_LayoutManager IsNot Nothing) Then m_LayoutManager.StoreConfiguration()

            ' Show the single pane configuration
            SplitContainer_MainDisplay.Show()

        Else
            ' Leaving toggle mode happens implicitly on any ordinary layout change.
            m_bOnePane = False
            MainForm.ToolStripMenuItem_Layouts_Toggle_One_Pane.Checked = m_bOnePane

            ' Determine which pane maps to which
            '  splitter because once the splitters switch, then
            '  the panes will no longer get the appropriate data
            RemapPanes(m_PaneConfiguration, iConfiguration)

            ' RemapPanes ran first with the old m_PaneConfiguration, so every bound pane now sits
            ' in the slot the new layout shows. The cases below then collapse the remaining halves
            ' and unbind the slots that become hidden.
            Try
                ' Set up the splitters appropriately, specifying which panes are visible
                Select Case iConfiguration

                    ' Only slot 1 stays visible; orientations are left as they were. Panes 2 to 4
                    ' are unbound so their renderers and controls are released rather than left
                    ' drawing while hidden.
                    Case PaneConfiguration.SinglePane
                        ' This makes 1 the active pane for this configuration
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = True
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = False
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = True
                        UnbindPaneByIndex(2)
                        UnbindPaneByIndex(3)
                        UnbindPaneByIndex(4)

                    ' Slot 1 above slot 3. The MainDisplay orientation is irrelevant because its
                    ' Panel2 is collapsed. Slots 2 and 4 are hidden, so they are unbound.
                    Case PaneConfiguration.TopBottom
                        ' Set orientation and visible panels
                        ' This makes 1,3 the active panes for this configuration
                        SplitContainer_Panes_1_3.Orientation = Orientation.Horizontal
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = True
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = False
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = False

                        If (splitterFractions IsNot Nothing) Then
                            ' The fraction is scaled by Panes_1_3's current height at this point.
                            ' For example, 0.3 of 700 gives 210. A distance outside the
                            ' container's allowed range raises an exception, which is handled by
                            ' the Catch at the end of this method.
                            SplitContainer_Panes_1_3.SplitterDistance = splitterFractions(1) * SplitContainer_Panes_1_3.Height
                        Else
                            ' Integer division halves the main display's height, for example 701 \
                            ' 2 = 350.
                            SplitContainer_Panes_1_3.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                        End If

                        UnbindPaneByIndex(2)
                        UnbindPaneByIndex(4)

                    ' Slot 1 beside slot 3 with a vertical divider. Otherwise it uses the same
                    ' visibility as TopBottom and also unbinds slots 2 and 4.
                    Case PaneConfiguration.LeftRight
                        ' This makes 1,3 the active panes for this configuration

                        SplitContainer_Panes_1_3.Orientation = Orientation.Vertical
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = True
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = False
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = False

                        If (splitterFractions IsNot Nothing) Then
                            SplitContainer_Panes_1_3.SplitterDistance = splitterFractions(1) * SplitContainer_Panes_1_3.Width
                        Else
                            SplitContainer_Panes_1_3.SplitterDistance = SplitContainer_MainDisplay.Width \ 2
                        End If

                        UnbindPaneByIndex(2)
                        UnbindPaneByIndex(4)

                    ' Top half holds slots 1 and 3 side by side, and the bottom half shows slot 2
                    ' alone (Panes_2_4.Panel2 is collapsed). Slot 4 is unbound.
                    Case PaneConfiguration.SplitTop
                        ' Set orientation and visible panels
                        ' This makes 1,3,2 the active panes for this configuration
                        SplitContainer_MainDisplay.Orientation = Orientation.Horizontal
                        SplitContainer_Panes_1_3.Orientation = Orientation.Vertical
                        SplitContainer_Panes_2_4.Orientation = Orientation.Horizontal
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = False
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = True
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = False

                        If (splitterFractions IsNot Nothing) Then
                            SplitContainer_MainDisplay.SplitterDistance = splitterFractions(0) * SplitContainer_MainDisplay.Height
                            SplitContainer_Panes_1_3.SplitterDistance = splitterFractions(1) * SplitContainer_Panes_1_3.Width
                        Else
                            SplitContainer_MainDisplay.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                            SplitContainer_Panes_1_3.SplitterDistance = SplitContainer_MainDisplay.Width \ 2
                        End If

                        UnbindPaneByIndex(4)

                    ' Top half shows slot 3 alone (Panes_1_3.Panel1 is collapsed), and the bottom
                    ' half holds slots 2 and 4 side by side. Slot 1 is unbound.
                    Case PaneConfiguration.SplitBottom
                        ' Set orientation and visible panels
                        ' This makes 2,4,3 the active panes for this configuration
                        SplitContainer_MainDisplay.Orientation = Orientation.Horizontal
                        SplitContainer_Panes_1_3.Orientation = Orientation.Horizontal
                        SplitContainer_Panes_2_4.Orientation = Orientation.Vertical
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = False
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = False
                        SplitContainer_Panes_1_3.Panel1Collapsed = True
                        SplitContainer_Panes_1_3.Panel2Collapsed = False

                        If (splitterFractions IsNot Nothing) Then
                            SplitContainer_MainDisplay.SplitterDistance = splitterFractions(0) * SplitContainer_MainDisplay.Height
                            SplitContainer_Panes_2_4.SplitterDistance = splitterFractions(2) * SplitContainer_Panes_2_4.Width
                        Else
                            SplitContainer_MainDisplay.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                            SplitContainer_Panes_2_4.SplitterDistance = SplitContainer_MainDisplay.Width \ 2
                        End If

                        UnbindPaneByIndex(1)

                    ' Left column holds slot 1 above slot 3, and the right column shows slot 2
                    ' alone. Slot 4 is unbound. The Panes_2_4 orientation is left unchanged since
                    ' only one of its halves shows.
                    Case PaneConfiguration.SplitLeft
                        ' Set orientation and visible panels
                        ' This makes 1,3,2 the active panes for this configuration

                        SplitContainer_MainDisplay.Orientation = Orientation.Vertical
                        SplitContainer_Panes_1_3.Orientation = Orientation.Horizontal
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = False
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = True
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = False

                        If (splitterFractions IsNot Nothing) Then
                            SplitContainer_MainDisplay.SplitterDistance = splitterFractions(0) * SplitContainer_MainDisplay.Width
                            SplitContainer_Panes_1_3.SplitterDistance = splitterFractions(1) * SplitContainer_Panes_1_3.Height
                        Else
                            SplitContainer_MainDisplay.SplitterDistance = SplitContainer_MainDisplay.Width \ 2
                            SplitContainer_Panes_1_3.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                        End If

                        UnbindPaneByIndex(4)

                    ' Left column shows slot 1 alone, and the right column holds slot 2 above slot
                    ' 4. Slot 3 is unbound.
                    Case PaneConfiguration.SplitRight
                        ' Set orientation and visible panels
                        ' This makes 2,4,1 the active panes for this configuration
                        SplitContainer_MainDisplay.Orientation = Orientation.Vertical
                        SplitContainer_Panes_2_4.Orientation = Orientation.Horizontal
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = False
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = False
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = True

                        If (splitterFractions IsNot Nothing) Then
                            SplitContainer_MainDisplay.SplitterDistance = splitterFractions(0) * SplitContainer_MainDisplay.Width
                            SplitContainer_Panes_2_4.SplitterDistance = splitterFractions(2) * SplitContainer_Panes_2_4.Height
                        Else
                            SplitContainer_MainDisplay.SplitterDistance = SplitContainer_MainDisplay.Width \ 2
                            SplitContainer_Panes_2_4.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                        End If

                        UnbindPaneByIndex(3)

                    ' Left column holds 1 above 3 and the right column 2 above 4. Every slot stays
                    ' visible, so nothing is unbound.
                    Case PaneConfiguration.FourPanes
                        ' Set orientations and visible panels
                        SplitContainer_MainDisplay.Orientation = Orientation.Vertical
                        SplitContainer_Panes_2_4.Orientation = Orientation.Horizontal
                        SplitContainer_Panes_1_3.Orientation = Orientation.Horizontal
                        SplitContainer_MainDisplay.Panel1Collapsed = False
                        SplitContainer_MainDisplay.Panel2Collapsed = False
                        SplitContainer_Panes_2_4.Panel1Collapsed = False
                        SplitContainer_Panes_2_4.Panel2Collapsed = False
                        SplitContainer_Panes_1_3.Panel1Collapsed = False
                        SplitContainer_Panes_1_3.Panel2Collapsed = False

                        If (splitterFractions IsNot Nothing) Then
                            SplitContainer_MainDisplay.SplitterDistance = splitterFractions(0) * SplitContainer_MainDisplay.Width
                            SplitContainer_Panes_1_3.SplitterDistance = splitterFractions(1) * SplitContainer_Panes_1_3.Height
                            SplitContainer_Panes_2_4.SplitterDistance = splitterFractions(2) * SplitContainer_Panes_2_4.Height
                        Else
                            SplitContainer_MainDisplay.SplitterDistance = SplitContainer_MainDisplay.Width \ 2
                            SplitContainer_Panes_2_4.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                            SplitContainer_Panes_1_3.SplitterDistance = SplitContainer_MainDisplay.Height \ 2
                        End If

                End Select

                ' Stored only after every splitter was set. If an exception occurs earlier, the
                ' panes have already been moved by RemapPanes but this still names the previous
                ' layout.
                m_PaneConfiguration = iConfiguration


                ' The layout manager first records the new layout and then rereads the panes,
                ' whose slots and bindings may have changed above.
                If (m_LayoutManager IsNot Nothing) Then
                    m_LayoutManager.StoreConfiguration()
                    m_LayoutManager.RefreshFromPanes()
                End If

                ' Show the changed pane configuration
                SplitContainer_MainDisplay.Show()

            Catch ex As System.Exception
                ' The main display was hidden at the start, so it is shown again here to keep a
                ' failed change from leaving the area blank.
                MessageBox.Show("An error was encountered while changing the pane configuration:" & ex.ToString)
                SplitContainer_MainDisplay.Show()
            End Try

        End If

    End Sub

    ' Given a pair of pane configurations, return an array containing the
    ' the mapping from the old pane index to the new pane index
    Private Function GetPaneMapping(oldConfig As PaneConfiguration, newConfig As PaneConfiguration) As Integer()
        ' Eight rows are built for the old layout, one per new layout in enum order. Each row,
        ' read at slot i, gives the slot that the pane now in slot i moves to; element 0 is a
        ' placeholder for the unused selected-pane slot. Every row is a permutation of 1 to 4, so
        ' each pane lands in exactly one slot.
        Dim retVal As New List(Of Integer())

        Select Case oldConfig
            Case PaneConfiguration.SinglePane
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                ' Row for SplitBottom: the single visible pane in slot 1 moves to slot 3, the only
                ' visible slot in SplitBottom's top half.
                retVal.Add({-1, 3, 1, 2, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})

            Case PaneConfiguration.TopBottom
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 3, 1, 2, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                ' Row for SplitRight: the top pane in slot 1 goes to slot 2 and the bottom pane in
                ' slot 3 goes to slot 4, so the stacked pair becomes SplitRight's right column.
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 1, 2, 3, 4})

            Case PaneConfiguration.LeftRight
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 1, 3, 2, 4})

            Case PaneConfiguration.SplitTop
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 2, 3, 4, 1})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 1, 3, 2, 4})

            Case PaneConfiguration.SplitBottom
                retVal.Add({-1, 2, 3, 1, 4})
                retVal.Add({-1, 2, 3, 1, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 4, 1, 2, 3})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 4, 1, 2, 3})
                retVal.Add({-1, 3, 2, 1, 4})
                retVal.Add({-1, 2, 3, 1, 4})

            Case PaneConfiguration.SplitLeft
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 2, 3, 4, 1})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 1, 2, 3, 4})

            Case PaneConfiguration.SplitRight
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 3, 2, 1, 4})
                retVal.Add({-1, 2, 1, 4, 3})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})

            Case PaneConfiguration.FourPanes
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 1, 3, 2, 4})
                retVal.Add({-1, 3, 1, 2, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
                retVal.Add({-1, 1, 2, 3, 4})
        End Select

        ' newConfig converts to its integer position in the enum, which selects the matching row.
        ' The diagonal rows are identities, though RemapPanes exits before asking for them.
        Return retVal.Item(newConfig)
    End Function

    ' Given a pair of pane configurations, move each graphics pane
    ' into the container it maps to in the new configuration
    Private Sub RemapPanes(oldConfig As PaneConfiguration, newConfig As PaneConfiguration)

        ' Nothing moves when the layout is unchanged, so a repeated call keeps every pane where it
        ' is.
        If (oldConfig = newConfig) Then Exit Sub

        ' Paint and Resize handlers are detached while panes are reparented and resized, so those
        ' events do not reach Graphics_Redraw while slots and Tags are inconsistent.
        Dim paneMapping() As Integer = GetPaneMapping(oldConfig, newConfig)

        ' Remove the event handlers
        RemoveHandlers()

        ' Store off the current graphic pane object
        '  the pane at index "i" should be moved to index "mappings(i)
        Dim paneMovers(NUM_PANES) As GraphicsPane
        ' All four panes are captured before any move, because the loop rewrites Tags. Reading
        ' Tags during the loop would see panes that have already moved.
        paneMovers(0) = Nothing
        paneMovers(1) = GetGraphicsPaneByIndex(1)
        paneMovers(2) = GetGraphicsPaneByIndex(2)
        paneMovers(3) = GetGraphicsPaneByIndex(3)
        paneMovers(4) = GetGraphicsPaneByIndex(4)

        ' Do the remapping
        For i = 1 To NUM_PANES
            ' Move the pane that started in slot i into slot "mapping". The pane found in the
            ' target's Tag is taken out here and placed in its own new slot in its own iteration.
            Dim mapping As Integer = paneMapping(i)
            Dim origContainer As GraphicsPane = paneMovers(i)
            ' If this Tag names a pane already moved earlier in the loop, Controls.Remove finds it
            ' under another parent and leaves it there. Controls.Add takes a pane away from its
            ' previous parent automatically, since a control has only one parent.
            Dim movingPane As GraphicsPane = CType(m_gPaneContainers(mapping).Tag, GraphicsPane)

            ' Remove the old pane container
            m_gPaneContainers(mapping).Controls.Remove(movingPane)

            ' Add the original container
            m_gPaneContainers(mapping).Controls.Add(origContainer)

            ' Update the tag
            m_gPaneContainers(mapping).Tag = origContainer

            ' Setup the container
            origContainer.Left = OUTLINE_WIDTH
            ' The pane is inset by OUTLINE_WIDTH on each side so the frame drawn by
            ' SplitContainer_Paint stays visible. For example, a 400x300 container gives a pane at
            ' (2,2) of size 396x296.
            origContainer.Top = OUTLINE_WIDTH
            origContainer.Width = m_gPaneContainers(mapping).Width - 2 * OUTLINE_WIDTH
            origContainer.Height = m_gPaneContainers(mapping).Height - 2 * OUTLINE_WIDTH
        Next

        ' Setup the event handlers
        AddHandlers()

    End Sub

    ''' <summary>
    ''' An undisplayed type yields PANE_NONE, which UnbindPaneByIndex ignores, so this does nothing
    ''' when the type is not bound. Matching uses the exact type code.
    ''' </summary>
    Public Sub UnbindPaneByType(iType As Integer)
        UnbindPaneByIndex(GetIndexOfDataType(iType))
    End Sub

    ''' <summary>
    ''' Releases whatever renderer or child control is bound to a slot, clears the pane's binding
    ''' fields, repaints it, and tells the layout manager. Errors are reported in a message box and
    ''' never propagate to the caller.
    ''' </summary>
    Public Sub UnbindPaneByIndex(iPane As Integer)
        Try
            ' Ensure we are not trying to release an already released pane
            If iPane = SEL_PANE Then iPane = GetPanelIndexFromPane(m_SelectedPane)
            If iPane = GraphicsDisplay.PANE_NONE Then Return
            ' Already empty, so the renderer release calls below never run twice for one binding.
            If GetPaneDataType(iPane) = TYPE_EMPTY Then Return

            Dim paneIndex As Integer = iPane
            Select Case GetMajorType(GetPaneDataType(iPane))
                Case TYPE_AVI
                    ' Release video window from the live image handling DLL
                    g_videoWindow.Visible = False
                    ' Removes every child control of the pane, including the shared video window;
                    ' the ControlRemoved handler then detaches the mouse handlers from it.
                    GetPaneByIndex(iPane).Controls.Clear()

                Case TYPE_2D
                    ' Release the main data streams
                    TwoDDisplay_Release()

                Case TYPE_3D
                    ' The pane's context is made current first, so the release applies to this
                    ' pane's 3D view and not to another pane's.
                    MainDisplay_SetPane(GetPaneContextByIndex(iPane))
                    MainDisplay_Release()

                Case TYPE_XYZ_GRAPHS
                    ' Release the main data streams
                    XYZGraphs_Release()

                Case TYPE_ANALYSIS_GRAPHS
                    ' Release the main data streams
                    AnalysisGraphs_Release()

                Case TYPE_KINETICS_GRAPHS
                    ' Release the main data streams
                    KinGraphs_Release()

                Case TYPE_PRESENTATION_GRAPHS
                    ' Release the main data streams
                    UserGraphs_Release()

                Case TYPE_ANALOG
                    ' Release analog data streams
                    AnalogGraphs_Release()

                Case TYPE_ADD_GRAPHS
                    ' Release analog data streams
                    ADDGraphs_Release()

                Case TYPE_PLUGIN
                    ' The plugin is destroyed before its control is detached from the pane.
                    Dim plugin As cPlugin = m_PluginManager.GetPluginByPaneIndex(CShort(iPane))
                    If (Not IsNothing(plugin)) Then
                        m_PluginManager.DestroyPlugin(plugin)

                        ' Remove the control from the parent
                        If (Not IsNothing(plugin.Instance) AndAlso
                            TypeOf plugin.Instance Is Control) Then
                            GetPaneByIndex(iPane).Controls.Remove(plugin.Instance)
                        End If
                    End If

                Case TYPE_DOC, TYPE_WEB, TYPE_SKY
                    Dim pane As Control = GetGraphicsPaneByIndex(iPane).m_dataTypeControl
                    GetPaneByIndex(iPane).Controls.Remove(pane)
                    ' Document and web controls are created per binding by BindPane and are
                    ' disposed here. The sky pane is the shared g_SkyFeedbackPane that the next
                    ' binding adds again, so it is only removed.
                    If TypeOf pane Is DocControl OrElse TypeOf pane Is WebControl Then pane.Dispose()
            End Select

            ' Update the panel and graphic object
            GetGraphicsPaneByIndex(iPane).Clear()

            ' CreateGraphics needs a window handle, so this creates one if the pane lacks it.
            ' Invalidate then queues a repaint of the now-unbound pane.
            GetGraphicsPaneByIndex(paneIndex).CreateGraphics().Dispose()
            ' The layout manager is later told the new type with SetViewType, which takes a
            ' zero-based index, so slot 1 becomes 0.
            GetGraphicsPaneByIndex(paneIndex).Invalidate()

            ' Notify the layout manager of the new type
            If (m_LayoutManager IsNot Nothing) Then m_LayoutManager.SetViewType(paneIndex - 1)

            ' Take the focus
            GetPaneByIndex(iPane).Focus()

        Catch ex As System.Exception
            ' Any failure leaves whatever release steps already ran in effect.
            MessageBox.Show("clearcurrentDataSelectionInPane exception thrown = " & ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Binds a display type to a slot: resolves the selected pane, skips identical rebinds, unbinds
    ''' the old content, records the new type, then connects the renderer or child control for the
    ''' type's absolute value. A failure unbinds the slot again.
    ''' </summary>
    Public Sub BindPane(iPane As Integer, iType As Integer, Optional strTypeEx As String = Nothing, Optional strContent As String = "")
        If iPane = SEL_PANE Then iPane = GetPanelIndexFromPane(m_SelectedPane)
        If iPane = PANE_NONE Then Exit Sub

        ' Handle the special case of the current backdrop type (on the main video 3D view)
        If GetMajorType(iType) = TYPE_3D Then
            ' With Option Compare Text, "current" in any case matches. The name is replaced by the
            ' backdrop device that the pane's own 3D context reports, so the stored extension and
            ' the identity check below use the real device name.
            If strTypeEx IsNot Nothing AndAlso strTypeEx = "Current" Then
                ' The buffer receives the device name from ViewVideo_GetBackdropDevice and starts
                ' with a capacity of 260 characters.
                Dim deviceName As New System.Text.StringBuilder(260)
                MainDisplay_SetPane(GetPaneContextByIndex(iPane))
                ViewVideo_GetBackdropDevice(deviceName)
                strTypeEx = deviceName.ToString
            End If
        End If

        ' If we are asking for the same pane type then simply
        ' do nothing except set the cursor for the graphic
        If (iType = GetPaneDataType(iPane) AndAlso
            strTypeEx = GetPaneDataTypeExtension(iPane)) Then

            ' Set the desired cursor
            If (iType = TYPE_EMPTY) Then GetPaneByIndex(iPane).Cursor = Cursors.Default
            ' The same type and extension keep the current binding untouched. VB string equality
            ' treats Nothing and "" as equal, and Option Compare Text ignores case, so "Current"
            ' resolved to the same device also counts as unchanged.
            Exit Sub
        End If

        Try
            ' Unbind the pane we intend to bind
            UnbindPaneByIndex(iPane)

            ' Fetched after UnbindPaneByIndex, which has already cleared the binding fields and
            ' released the previous renderer.
            Dim pane As GraphicsPane = GetGraphicsPaneByIndex(iPane)

            ' Update the pane
            pane.m_dataType = iType
            ' The type is recorded before any renderer call. If a later step throws, the Catch's
            ' unbind runs the release for this new type.
            pane.m_dataTypeEx = strTypeEx
            Dim iWindow As IntPtr
            ' Negative types share the branch of their absolute value. The sign only reaches
            ' MainDisplay_ShowModelPose as iType < 0. TYPE_SOLVERSTATS_GRAPHS only records the type.
            Select Case Math.Abs(iType)
                Case TYPE_AVI
                    ' Place the live image window on this panel
                    g_videoWindow.Visible = True
                    Dim gPane As Panel = GetPaneByIndex(iPane)

                    ' Adding the video window raises ControlAdded, which attaches Panel_MouseDown,
                    ' Panel_MouseUp and Panel_MouseMove to it, so mouse input on the video reaches
                    ' this class.
                    gPane.Controls.Add(g_videoWindow)
                    g_videoWindow.Dock = DockStyle.Fill
                    g_videoWindow.Show()

                    GetGraphicsPaneByIndex(iPane).m_dataTypeControl = g_videoWindow
                    ' Passing reason 2 makes Graphics_Redraw refit the video window to the pane
                    ' before drawing the current frame.
                    Graphics_Redraw(gPane, 2)

                Case TYPE_2D
                    ' Set the main window handle (initialize the display) for the 2D images and the strid gram
                    iWindow = GetPaneHandleByIndex(iPane)
                    ' The handle is read through GetPaneHandleByIndex, so it exists before the 2D
                    ' display starts drawing into it.
                    TwoDDisplay_Init(iWindow)

                    ' Redraw the graphicstwod display (which requires the updated window handle)
                    MainForm.RedrawGraphics(TYPE_2D, 0)

                ' The four 3D branches share the pattern of selecting this pane's context,
                ' choosing a projection, then setting the backdrop device. TYPE_3D_REFCAMERA is
                ' the only one that enables the backdrop.
                Case TYPE_3D, TYPE_3D_PERSPECTIVE
                    ' Set the main window handle (initialize the display)
                    MainDisplay_SetPane(GetPaneContextByIndex(iPane))

                    ' Set to perspective view by default and set the perspective device to Collimeter1
                    MainDisplay_PerspectiveView()
                    MainDisplay_SetCameraPerspective(0)
                    ' iType < 0 is the only place where the sign of a negative type reaches a
                    ' renderer.
                    MainDisplay_ShowModelPose(iType < 0, 1)

                    ' Set the main 3D view backdrop device to the default (use true perspective when using normal perspective view)
                    ViewVideo_SetBackdropDevice(strTypeEx)
                    ViewVideo_SetBackdropEnabled(0)

                Case TYPE_3D_REFCAMERA
                    ' Set the main window handle (initialize the display)
                    MainDisplay_SetPane(GetPaneContextByIndex(iPane))

                    ' Set to perspective view by default and set the perspective device to Collimeter1
                    MainDisplay_PerspectiveView()
                    MainDisplay_SetCameraPerspective(0)
                    MainDisplay_ShowModelPose(iType < 0, 1)

                    ' Set the view video backdrop device
                    ViewVideo_SetBackdropDevice(strTypeEx)
                    ViewVideo_SetBackdropEnabled(1)

                Case TYPE_3D_CAMERA
                    ' Set the main window handle (initialize the display)
                    MainDisplay_SetPane(GetPaneContextByIndex(iPane))

                    ' Set to perspective view by default and set the perspective device to Camera1
                    MainDisplay_PerspectiveView()
                    MainDisplay_SetCameraPerspective(1)
                    MainDisplay_ShowModelPose(iType < 0, 1)

                    ' Set the main 3D view backdrop device to the default (use true perspective when using normal perspective view)
                    ViewVideo_SetBackdropDevice(strTypeEx)
                    ViewVideo_SetBackdropEnabled(0)

                ' Each orthographic type produces its own argument to MainDisplay_OrthographicView
                ' from the absolute type value.
                Case TYPE_3D_ORTHO_MINUS_X, TYPE_3D_ORTHO_PLUS_X, TYPE_3D_ORTHO_MINUS_Y, TYPE_3D_ORTHO_PLUS_Y, TYPE_3D_ORTHO_MINUS_Z, TYPE_3D_ORTHO_PLUS_Z
                    ' Set the main window handle (initialize the display)
                    MainDisplay_SetPane(GetPaneContextByIndex(iPane))

                    ' Set to orthographic view by default and face Z dimension
                    MainDisplay_OrthographicView(Math.Abs(iType) - 31)
                    MainDisplay_SetCameraPerspective(0)
                    MainDisplay_ShowModelPose(iType < 0, 1)

                    ' Set the main 3D view backdrop device to the default
                    '  (This is done so that if we switch from normal perspective to orthographic view while in true perspective
                    '   with an automatic backdrop, the view video backdrop will be turned off and it will just display the model
                    '   rather than displaying false perspective (ortho) video).
                    ViewVideo_SetBackdropDevice(strTypeEx)
                    ViewVideo_SetBackdropEnabled(0)

                ' Each graph renderer receives this pane's window handle as its drawing target; no
                ' child control is added.
                Case TYPE_KINETICS_GRAPHS
                    ' Set the drawing context for the dll calls
                    iWindow = GetPaneHandleByIndex(iPane)
                    KinGraphs_SetWindow(iWindow)

                Case TYPE_PRESENTATION_GRAPHS
                    ' Set the drawing context for the dll calls
                    iWindow = GetPaneHandleByIndex(iPane)
                    UserGraphs_SetWindow(iWindow)

                Case TYPE_SOLVERSTATS_GRAPHS

                Case TYPE_XYZ_GRAPHS
                    ' Set the drawing context for the dll calls
                    iWindow = GetPaneHandleByIndex(iPane)
                    XYZGraphs_SetWindow(iWindow)

                Case TYPE_ANALYSIS_GRAPHS
                    ' Set the drawing context for the dll calls
                    iWindow = GetPaneHandleByIndex(iPane)
                    AnalysisGraphs_SetWindow(iWindow)

                Case TYPE_ADD_GRAPHS
                    ' Set the drawing context for the dll calls
                    iWindow = GetPaneHandleByIndex(iPane)
                    ADDGraphs_SetWindow(iWindow)

                Case TYPE_ANALOG
                    ' Set the drawing context for the dll calls
                    iWindow = GetPaneHandleByIndex(iPane)
                    AnalogGraphs_SetWindow(iWindow)

                Case TYPE_PLUGIN
                    ' The plugin type is looked up by the name in strTypeEx. IsAssignableFrom
                    ' returns False for an unknown type (Nothing), so no plugin is created and the
                    ' pane stays typed as a plugin with no control.
                    MainForm.ReloadGraphicsPane(CShort(iPane))

                    Dim plugin As cPlugin
                    Dim pluginType As Type = m_PluginManager.GetPluginType(strTypeEx)
                    plugin = Nothing
                    ' Handle IPanel plugins
                    If GetType(MACTypes.IPane).IsAssignableFrom(pluginType) Then
                        plugin = m_PluginManager.CreatePlugin(pluginType, GetPaneByIndex(iPane))
                        plugin.Visible = True

                        GetGraphicsPaneByIndex(iPane).m_dataTypeControl = plugin

                        ' An empty strContent sends no "SetData" message and leaves the plugin's
                        ' Content unset.
                        If (strContent <> "") Then
                            m_PluginManager.SendMessageToPlugins("SetData", strContent, plugin)
                            plugin.Content = strContent
                        End If
                    End If

                Case TYPE_DOC
                    ' A new document control is created for each binding and disposed on unbind;
                    ' the slot number is passed to its constructor.
                    Dim objDocControl As New DocControl(iPane)
                    GetPaneByIndex(iPane).Controls.Add(objDocControl)
                    objDocControl.Dock = DockStyle.Fill

                    GetGraphicsPaneByIndex(iPane).m_dataTypeControl = objDocControl

                Case TYPE_WEB
                    Dim objDocControl As New WebControl(iPane)
                    GetPaneByIndex(iPane).Controls.Add(objDocControl)
                    objDocControl.Dock = DockStyle.Fill

                    GetGraphicsPaneByIndex(iPane).m_dataTypeControl = objDocControl

                Case TYPE_SKY
                    ' Add the lazy-loaded skyfeedback-bound pane
                    GetPaneByIndex(iPane).Controls.Add(g_SkyFeedbackPane)
                    g_SkyFeedbackPane.Dock = DockStyle.Fill

                    GetGraphicsPaneByIndex(iPane).m_dataTypeControl = g_SkyFeedbackPane

            End Select


            ' Notify the layout manager of the new type
            If (m_LayoutManager IsNot Nothing) Then m_LayoutManager.SetViewType(iPane - 1)

            ' Set the desired cursor
            If (iType = TYPE_ANALOG Or iType = TYPE_XYZ_GRAPHS Or iType = TYPE_ADD_GRAPHS) Then
                ' Only these three exact types get the text cursor; their negative variants get
                ' the default one.
                GetPaneByIndex(iPane).Cursor = TextCursor.Create("")
            Else
                ' Every type not listed, including negative variants, resets to the default
                ' cursor, so a cursor from an earlier binding never lingers.
                GetPaneByIndex(iPane).Cursor = Cursors.Default
            End If

            ' Take the focus
            GetPaneByIndex(iPane).Focus()

            ' Runs on every successful bind, even when the popup has nothing to do with the new
            ' type.
            frm3DPopup.RefreshMe()


        Catch ex As System.Exception
            ' Make sure everything is cleared out and released just in case
            UnbindPaneByIndex(iPane)

            ' The unbind runs first, so the slot is cleared before the error is shown.
            MessageBox.Show("BindPane = " & ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Only plugin, document and web panes use the content; the other major types listed are
    ''' accepted and ignored. Document and web panes expect BindPane to have created their control,
    ''' and the content is passed straight to LoadFile.
    ''' </summary>
    Public Sub SetPaneSpecificContent(iPane As Integer, content As String)
        Dim iType As Integer = GetPaneDataType(iPane)

        Select Case GetMajorType(iType)
            Case TYPE_AVI
            Case TYPE_KINETICS_GRAPHS, TYPE_XYZ_GRAPHS, TYPE_ANALYSIS_GRAPHS, TYPE_ANALOG, TYPE_ADD_GRAPHS
            Case TYPE_EMPTY, TYPE_2D, TYPE_PRESENTATION_GRAPHS, TYPE_SOLVERSTATS_GRAPHS
            Case TYPE_3D

            Case TYPE_PLUGIN
                Dim plugin As cPlugin = m_PluginManager.GetPluginByPaneIndex(CShort(iPane))
                If (plugin IsNot Nothing) Then
                    plugin.Content = content
                End If

            Case TYPE_DOC
                ' Document pane.  Open the specified file
                Dim gDoc As DocControl = GetGraphicsPaneByIndex(iPane).m_dataTypeControl
                gDoc.LoadFile(content, 1)

            Case TYPE_WEB
                ' Web pane.  Open the specified web page
                Dim gDoc As WebControl = GetGraphicsPaneByIndex(iPane).m_dataTypeControl
                gDoc.LoadFile(content, 1)

        End Select
    End Sub

    ''' <summary>
    ''' Returns what SetPaneSpecificContent accepts back: plugin content, the loaded document path
    ''' or the loaded web address. VB Case blocks do not fall through, so the empty cases exit the
    ''' Select and reach the final Return Nothing.
    ''' </summary>
    Public Function GetPaneSpecificContent(ByVal iPane As Integer) As String
        Dim iType As Integer = GetPaneDataType(iPane)

        Select Case GetMajorType(iType)
            Case TYPE_AVI, TYPE_3D
            Case TYPE_KINETICS_GRAPHS, TYPE_XYZ_GRAPHS, TYPE_ANALYSIS_GRAPHS, TYPE_ANALOG, TYPE_ADD_GRAPHS
            Case TYPE_EMPTY, TYPE_2D, TYPE_PRESENTATION_GRAPHS, TYPE_SOLVERSTATS_GRAPHS
                Return Nothing ' No customized display specific properties

            Case TYPE_PLUGIN
                Dim plugin As cPlugin = m_PluginManager.GetPluginByPaneIndex(CShort(iPane))
                If (plugin IsNot Nothing) Then
                    ' A plugin pane with no plugin found for its slot falls out of the Select and
                    ' returns Nothing.
                    Return plugin.Content
                End If

            Case TYPE_DOC
                ' Document pane.  Remember the path to the loaded document
                If GetGraphicsPaneByIndex(iPane).m_dataTypeControl IsNot Nothing Then
                    Dim gDoc As DocControl = GetGraphicsPaneByIndex(iPane).m_dataTypeControl
                    Return gDoc.GetLoadedFile()
                Else
                    Return Nothing
                End If

            Case TYPE_WEB
                ' Web pane.  Remember the URL to the loaded document
                If GetGraphicsPaneByIndex(iPane).m_dataTypeControl IsNot Nothing Then
                    Dim gDoc As WebControl = GetGraphicsPaneByIndex(iPane).m_dataTypeControl
                    Return gDoc.GetLoadedFile()
                Else
                    Return Nothing
                End If

        End Select

        ' Also reached for types matched by no case, such as the sky pane.
        Return Nothing
    End Function

    ''' <summary>
    ''' Identity comparison against each slot's current pane gives the slot number, not m_ContextID.
    ''' If that fails, it retries once with the sender's parent (tryParent False stops deeper
    ''' recursion), so a direct child such as the video window resolves to its pane. Nothing or a
    ''' non-control gives PANE_NONE.
    ''' </summary>
    Private Function GetPanelIndexFromPane(sender As Object, Optional tryParent As Boolean = True) As Integer
        For i = 1 To NUM_PANES
            Dim gPane As GraphicsPane = GetGraphicsPaneByIndex(i)

            If (sender Is gPane) Then
                Return i
            End If
        Next

        ' For some reason the graphic pane might have returned as a different object (probably when mouse wheeling).
        '  Try to resolve through by checking it's parent
        If tryParent AndAlso TypeOf sender Is Control Then
            Return GetPanelIndexFromPane(CType(sender, Control).Parent, False)
        End If

        Return PANE_NONE
    End Function

    ''' <summary>
    ''' Wheel events act on the selected pane, not on the sender. Only the sign of Delta reaches the
    ''' 2D and graph zooms, so a 240 delta zooms the same step as 120.
    ''' </summary>
    Friend Sub Panel_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                    Handles Pane_1.MouseWheel, Pane_2.MouseWheel, Pane_3.MouseWheel, Pane_4.MouseWheel
        Try
            If (e.Delta = 0) Then Return

            ' Alt enables zoom on graph and video panes. For 2D and the final branch, Alt is an
            ' alternative to the pane having focus.
            Dim bAlt As Boolean = ((Control.ModifierKeys And Keys.Alt) = Keys.Alt)
            Dim iMajorType As Integer = GetMajorType(m_SelectedPane.m_dataType)
            If iMajorType = TYPE_2D Then
                If ((m_SelectedPane.Focused) Or bAlt) Then
                    Dim pt As Point
                    pt = m_SelectedPane.PointToClient(Cursor.Position)
                    TwoDDisplay_Zoom(pt.X, pt.Y, Math.Sign(e.Delta))
                    MainForm.RedrawGraphics(TYPE_2D, 0)
                End If

            ElseIf bAlt AndAlso iMajorType = TYPE_XYZ_GRAPHS Then
                Dim pt As Point
                pt = m_SelectedPane.PointToClient(Cursor.Position)
                XYZGraphs_Zoom(Math.Sign(e.Delta), pt.X, pt.Y)

            ElseIf bAlt AndAlso iMajorType = TYPE_PRESENTATION_GRAPHS Then
                Dim pt As Point
                pt = m_SelectedPane.PointToClient(Cursor.Position)
                UserGraphs_Zoom(Math.Sign(e.Delta), pt.X, pt.Y)

            ElseIf bAlt AndAlso iMajorType = TYPE_KINETICS_GRAPHS Then
                Dim pt As Point
                pt = m_SelectedPane.PointToClient(Cursor.Position)
                KinGraphs_Zoom(Math.Sign(e.Delta), pt.X, pt.Y)

            ElseIf bAlt AndAlso iMajorType = TYPE_ANALOG Then
                Dim pt As Point
                pt = m_SelectedPane.PointToClient(Cursor.Position)
                AnalogGraphs_Zoom(Math.Sign(e.Delta), pt.X, pt.Y)

            ElseIf bAlt AndAlso iMajorType = TYPE_ADD_GRAPHS Then
                Dim pt As Point
                pt = m_SelectedPane.PointToClient(Cursor.Position)
                ADDGraphs_Zoom(Math.Sign(e.Delta), pt.X, pt.Y)

            ElseIf bAlt AndAlso iMajorType = TYPE_AVI Then
                Dim pt As Point
                pt = m_SelectedPane.PointToClient(Cursor.Position)
                ViewVideo_Zoom(pt.X, pt.Y, Math.Sign(e.Delta))

            Else
                ' 3d only
                If ((m_SelectedPane.Focused) Or bAlt) Then
                    ' Set the rotated point to be the origin and
                    ' zoom straight forward
                    MainDisplay_SetFocusByMouse(0, 0)
                    MainDisplay_SetPane(m_SelectedPane.m_ContextID)
                    ' The zoom follows the raw delta: one notch of +120 gives -7.5. Focus is set
                    ' to the origin before the zoom and released after it, with this pane's
                    ' context made current in between.
                    MainDisplay_ZoomByMouse(0.0, -e.Delta / 16)
                    MainDisplay_ReleaseFocus()
                End If
            End If

        Catch ex As System.Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Shared fields, so click history is common to every GraphicsDisplay instance. -100 is a
    ''' position far from any real click.
    ''' </summary>
    Private Shared m_MouseClick_Time_Prev As DateTime = Date.Now
    Private Shared m_MouseClick_X_Prev As Integer = -100
    Private Shared m_MouseClick_Y_Prev As Integer = -100

    ' Returns whether the mouseclick is considered a double click
    Public Function CheckForDoubleClick(ByRef e As MouseEventArgs) As Boolean
        ' DateTime ticks are 100 ns, so DoubleClickTime in milliseconds is multiplied by 10000.
        ' With a 500 ms setting, two clicks 3,000,000 ticks apart and within DoubleClickSize count
        ' as a double click.
        Dim MouseClick_Time As DateTime = Date.Now
        Dim timeElapsed As Long = MouseClick_Time.Ticks - m_MouseClick_Time_Prev.Ticks

        ' Check to see if we are within double click time
        If (timeElapsed < SystemInformation.DoubleClickTime * 10000) AndAlso
            (Math.Abs(e.X - m_MouseClick_X_Prev) < SystemInformation.DoubleClickSize.Width) AndAlso
            (Math.Abs(e.Y - m_MouseClick_Y_Prev) < SystemInformation.DoubleClickSize.Height) Then
            ' Set the double click time and start another mouse down so we require a tripleclick or higher 
            '  in order to activate a properties sheet
            m_bDoubleClick = True
            ' Resetting the position (but not the time) makes the next click fail the distance
            ' test and start a new pair, so double clicks are reported at most once per pair of
            ' clicks.
            m_MouseClick_X_Prev = -100
            m_MouseClick_Y_Prev = -100
        Else
            ' Store the mouseup time and previous position
            m_bDoubleClick = False
            ' Only non-double clicks record time and position, so each check compares against the
            ' first click of the current pair.
            m_MouseClick_X_Prev = e.X
            m_MouseClick_Y_Prev = e.Y
            m_MouseClick_Time_Prev = MouseClick_Time
        End If

        Return m_bDoubleClick
    End Function

    ''' <summary>
    ''' Written on every CheckForDoubleClick call; Panel_MouseDown discards the return value, so
    ''' other code reads the result here.
    ''' </summary>
    Public Shared m_bDoubleClick As Boolean = False

    Friend Sub Panel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles Pane_1.MouseDown, Pane_2.MouseDown, Pane_3.MouseDown, Pane_4.MouseDown

        Try
            ' sender may be a child such as the video window, which GetPanelIndexFromPane resolves
            ' through its parent.
            Dim paneNum As Integer = GetPanelIndexFromPane(sender)
            Dim gPane As GraphicsPane = GetGraphicsPaneByIndex(paneNum)
            Dim mei As New MouseEventInfo(e)

            ' Focus is taken before dispatch; Panel_MouseWheel tests Focused to decide whether 2D
            ' and 3D panes zoom without Alt.
            gPane.Focus()
            CheckForDoubleClick(e)


            ' If the pane is a graphics pane then make it the selected pane
            '  and put the orange border around it
            If Not gPane Is m_SelectedPane Then
                ' Only a click on a different pane changes the selection, moving the orange border
                ' and notifying plugins.
                SetSelectedPaneIndex(GetPanelIndexFromPane(gPane))
            End If

            ' Only let the user drag if the mouse button that began
            ' the drag is the only mouse button pressed
            If (Control.MouseButtons = e.Button) Then
                ' Drag tracking starts only when the button that fired this event is the only one
                ' down. Panel_MouseUp uses m_MousePane to stop move handling once the cursor
                ' leaves this pane.
                m_MousePane = gPane
                m_bMouseMoveActions = True
            End If

            ' Grab focus from events
            If (gPane.m_dataType <> TYPE_PLUGIN) Then MainForm.TakeFocus()

            ' A right click without Alt opens the type's context menu or dialog. Alt plus right
            ' click goes to the normal mouse-down dispatch below instead.
            If e.Button = System.Windows.Forms.MouseButtons.Right _
                                    AndAlso Not ((Control.ModifierKeys And Keys.Alt) = Keys.Alt) Then
                ' We don't want the menu to process mouse up as so it does not pop-up immediately after it has been closed from another mouse event
                Dim senderControl As System.Windows.Forms.Control = sender

                Select Case GetMajorType(gPane.m_dataType)

                    Case TYPE_ANALOG
                        AnalogGraphs_MouseDown(e.X, e.Y)
                        MainForm.ContextMenuStripEMGDevices.Show(senderControl, e.X, e.Y)

                    Case TYPE_AVI
                        ' The context menu popup will only be displayed if the mouse
                        '  is over one of the live image windows.
                        Dim cameraNum As Integer = ViewVideo_UpdateSelection(e.X, e.Y)
                        ' -1 means the click hit no video window, so a hint is shown instead of
                        ' the menu.
                        If cameraNum <> -1 Then
                            MainForm.ContextMenuStripVideo.Show(senderControl, e.X, e.Y)
                        Else
                            MsgBox("If a video window is present, you may right click within a video window for a menu of options.", MsgBoxStyle.OkOnly, Nothing)
                        End If

                    Case TYPE_2D
                        ' Will show context menu if user right clicks on one of the traces
                        TwoDDisplay_UpdateSelection(e.X, e.Y, 1)
                        MainForm.ctlCamerasPanel.RefreshMe()
                        MainForm.ContextMenuStrip_TwoD.Show(senderControl, e.X, e.Y)

                    Case TYPE_3D
                        ' Create the popup form if not already shown
                        If (MainForm.PLAYER_MODE_STANDALONE = False) Then
                            frm3DPopup.LoadOrPop(Nothing)
                        Else
                            MainForm.ThreeDDisplay_MouseDown(gPane.m_ContextID, mei)
                        End If

                    Case TYPE_XYZ_GRAPHS
                        MainForm.ContextMenuStrip_XYZ.Show(senderControl, e.X, e.Y)

                    Case TYPE_ANALYSIS_GRAPHS
                        AnalysisForm.LoadOrPop(Nothing)

                    Case TYPE_KINETICS_GRAPHS
                        MainForm.ContextMenuKinetics.Show(senderControl, e.X, e.Y)

                    Case TYPE_PRESENTATION_GRAPHS
                        If g_ProgramMode <> PRESENTATIONMODE Then
                            ' If there are no pages setup yet, add one
                            If UserGraphs_GetNumberOfGraphPages() = 0 Then UserGraphs_AddPage()
                            g_GraphProperties.LoadOrPop(Nothing)
                        End If

                    Case TYPE_ADD_GRAPHS
                        If g_ProgramMode <> PRESENTATIONMODE Then
                            MainForm.ContextMenuADD.Show(senderControl, e.X, e.Y)
                        End If

                End Select

            Else
                Select Case GetMajorType(gPane.m_dataType)

                    Case TYPE_ANALOG
                        ' Analog panes forward to both the common graph handler and the analog
                        ' renderer.
                        MainForm.Graphs_MouseDown(e, g_AnalogGraphInterface)
                        AnalogGraphs_MouseDown(e.X, e.Y)

                    Case TYPE_2D
                        ' Will show context menu if user right clicks on one of the traces
                        MainForm.TwoDDisplay_MouseDown(mei)

                    Case TYPE_3D
                        MainForm.ThreeDDisplay_MouseDown(gPane.m_ContextID, mei)

                    Case TYPE_XYZ_GRAPHS
                        MainForm.Graphs_MouseDown(e, g_XYZGraphInterface)

                    Case TYPE_ANALYSIS_GRAPHS
                        MainForm.Graphs_MouseDown(e, g_AnalysisGraphInterface)

                    Case TYPE_KINETICS_GRAPHS
                        MainForm.Graphs_MouseDown(e, g_KinGraphInterface)

                    Case TYPE_PRESENTATION_GRAPHS
                        MainForm.Graphs_MouseDown(e, g_UserGraphInterface)

                    Case TYPE_ADD_GRAPHS
                        MainForm.Graphs_MouseDown(e, g_ADDGraphInterface)

                    Case TYPE_AVI
                        MainForm.ViewVideo_MouseDown(mei)

                End Select

            End If

        Catch ex As System.Exception
            MessageBox.Show("Graphics Panel Mousedown exception thrown = " & ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Pane that began the current drag; Nothing when no drag is tracked.
    ''' </summary>
    Private m_MousePane As Panel = Nothing
    ''' <summary>
    ''' While False, Panel_MouseMove ignores input; Panel_MouseUp sets it back to True once every
    ''' button is up.
    ''' </summary>
    Private m_bMouseMoveActions As Boolean = True

    Friend Sub Panel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles Pane_1.MouseMove, Pane_2.MouseMove, Pane_3.MouseMove, Pane_4.MouseMove
        Dim mei As New MouseEventInfo(e)

        ' Ignore current action if one of the mouse buttons is still pressed and is different
        ' then the button pressed when the initial drag action occured
        If m_bMouseMoveActions = False Then Exit Sub

        ' A sender that resolves to PANE_NONE makes the next line throw outside the Try, so the
        ' exception reaches the caller.
        Dim iPane As Integer = GetPanelIndexFromPane(sender)
        Dim iContext As Integer = GetGraphicsPaneByIndex(iPane).m_ContextID

        Try

            Select Case GetMajorType(GetPaneDataType(iPane))

                Case TYPE_ANALOG
                    MainForm.Graphs_MouseMove(e, g_AnalogGraphInterface)

                Case TYPE_2D
                    MainForm.TwoDDisplay_MouseMove(mei)

                Case TYPE_3D
                    MainForm.ThreeDDisplay_MouseMove(iContext, mei)

                Case TYPE_XYZ_GRAPHS
                    MainForm.Graphs_MouseMove(e, g_XYZGraphInterface)

                Case TYPE_ANALYSIS_GRAPHS
                    MainForm.Graphs_MouseMove(e, g_AnalysisGraphInterface)

                Case TYPE_KINETICS_GRAPHS
                    MainForm.Graphs_MouseMove(e, g_KinGraphInterface)

                Case TYPE_PRESENTATION_GRAPHS
                    MainForm.Graphs_MouseMove(e, g_UserGraphInterface)

                Case TYPE_ADD_GRAPHS
                    MainForm.Graphs_MouseMove(e, g_ADDGraphInterface)

                Case TYPE_AVI
                    MainForm.ViewVideo_MouseMove(mei)

            End Select

        Catch ex As System.Exception
            MessageBox.Show("Panel_MouseMove exception = " & ex.ToString)
        End Try

    End Sub

    Friend Sub Panel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles Pane_1.MouseUp, Pane_2.MouseUp, Pane_3.MouseUp, Pane_4.MouseUp
        Dim iPane As Integer = GetPanelIndexFromPane(sender)
        Dim iContext As Integer = GetGraphicsPaneByIndex(iPane).m_ContextID
        Dim mei As New MouseEventInfo(e)

        ' The flag update runs before dispatch. With every button up the drag state resets. If a
        ' button is still down and the cursor is outside the dragged pane, move handling stops
        ' until all buttons are released. For example, press left and right, release right outside
        ' the pane, and moves are ignored until left is released.
        If (Control.MouseButtons = MouseButtons.None) Then
            ' No longer dragging so reset click flags
            m_MousePane = Nothing
            m_bMouseMoveActions = True

        ElseIf m_MousePane IsNot Nothing Then
            ' Graphic pane is no longer under the mouse so signal to ignore further mouse actions until 
            '  all mouse buttons have been let up
            If (Not m_MousePane.ClientRectangle.Contains(mei.X, mei.Y)) Then
                m_bMouseMoveActions = False
            End If
        End If


        Try

            Select Case GetMajorType(GetPaneDataType(iPane))

                Case TYPE_ANALOG
                    MainForm.Graphs_MouseUp(e, g_AnalogGraphInterface)

                Case TYPE_2D
                    MainForm.TwoDDisplay_MouseUp(mei)

                Case TYPE_3D
                    MainForm.ThreeDDisplay_MouseUp(iContext, mei)

                Case TYPE_XYZ_GRAPHS
                    MainForm.Graphs_MouseUp(e, g_XYZGraphInterface)

                Case TYPE_ANALYSIS_GRAPHS
                    MainForm.Graphs_MouseUp(e, g_AnalysisGraphInterface)

                Case TYPE_KINETICS_GRAPHS
                    MainForm.Graphs_MouseUp(e, g_KinGraphInterface)

                Case TYPE_PRESENTATION_GRAPHS
                    MainForm.Graphs_MouseUp(e, g_UserGraphInterface)

                Case TYPE_ADD_GRAPHS
                    MainForm.Graphs_MouseUp(e, g_ADDGraphInterface)

                Case TYPE_AVI
                    MainForm.ViewVideo_MouseUp(mei)

            End Select

        Catch ex As System.Exception
            MessageBox.Show("Pane_MouseUp error = " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the control's own DoubleClick event, independent of CheckForDoubleClick. Video and
    ''' other unlisted types do nothing on a double click.
    ''' </summary>
    Private Sub Panel_MouseDoubleClick(sender As Object, e As EventArgs) Handles Pane_1.DoubleClick, Pane_2.DoubleClick, Pane_3.DoubleClick, Pane_4.DoubleClick
        Dim iPane As Integer = GetPanelIndexFromPane(sender)
        Dim iContext As Integer = GetGraphicsPaneByIndex(iPane).m_ContextID
        Dim keyModifier As New KeyModifierInfo

        Try
            Select Case GetMajorType(GetPaneDataType(iPane))
                Case TYPE_2D
                    MainForm.TwoDDisplay_MouseDoubleClick(keyModifier)

                Case TYPE_XYZ_GRAPHS
                    MainForm.Graphs_MouseDoubleClick(keyModifier, g_XYZGraphInterface)

                Case TYPE_ANALYSIS_GRAPHS
                    MainForm.Graphs_MouseDoubleClick(keyModifier, g_AnalysisGraphInterface)

                Case TYPE_3D
                    MainForm.ThreeDDisplay_MouseDoubleClick(keyModifier)

                Case TYPE_PRESENTATION_GRAPHS
                    MainForm.Graphs_MouseDoubleClick(keyModifier, g_UserGraphInterface)
                    g_GraphProperties.RefreshMe()

                Case TYPE_KINETICS_GRAPHS
                    MainForm.Graphs_MouseDoubleClick(keyModifier, g_KinGraphInterface)

                Case TYPE_ANALOG
                    MainForm.Graphs_MouseDoubleClick(keyModifier, g_AnalogGraphInterface)

                Case TYPE_ADD_GRAPHS
                    MainForm.Graphs_MouseDoubleClick(keyModifier, g_ADDGraphInterface)

            End Select
        Catch ex As System.Exception
            MessageBox.Show("Pane_MouseDoubleClick error = " & ex.ToString)
        End Try
    End Sub

    Private Sub Panel_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) _
            Handles Pane_1.ControlAdded, Pane_2.ControlAdded, Pane_3.ControlAdded, Pane_4.ControlAdded
        ' Every child placed in a pane forwards MouseDown to Panel_MouseDown, which resolves the
        ' child to its pane through the parent. Only the video window also forwards up and move
        ' events.
        AddHandler e.Control.MouseDown, AddressOf Panel_MouseDown
        If (e.Control.Equals(g_videoWindow)) Then
            AddHandler e.Control.MouseUp, AddressOf Panel_MouseUp
            AddHandler e.Control.MouseMove, AddressOf Panel_MouseMove
        End If
    End Sub
    Private Sub Panel_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) _
            Handles Pane_1.ControlRemoved, Pane_2.ControlRemoved, Pane_3.ControlRemoved, Pane_4.ControlRemoved
        ' Mirrors Panel_ControlAdded, so a child removed from a pane, such as the video window or
        ' an unbound document control, no longer routes mouse events here.
        RemoveHandler e.Control.MouseDown, AddressOf Panel_MouseDown
        If (e.Control.Equals(g_videoWindow)) Then
            RemoveHandler e.Control.MouseUp, AddressOf Panel_MouseUp
            RemoveHandler e.Control.MouseMove, AddressOf Panel_MouseMove
        End If
    End Sub

    Private Sub mnuAnalog_VisibleChannels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnalog_VisibleChannels.Click
        ' Opens or brings forward the analog channel visibility window.
        AnalogPopup.LoadOrPop(Nothing)
    End Sub

    Private Sub mnuAnalog_ShifttheData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnalog_ShifttheData.Click
        ' Opens or brings forward the analog data shift dialog.
        AnalogUserSyncDialog.LoadOrPop()
    End Sub

End Class
