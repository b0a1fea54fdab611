''' <summary>
''' Displays an encoder calibration table as a rendered image with an optional heat map, next to a
''' calibration grid, and keeps both in step with the render module. Each combo box choice is turned
''' into a render setting: point source, heat map value and heat map resolution. Load/pop restores
''' the combos from those settings. Left-button mouse input and grid selections move the render's
''' selected point. Nearly every change ends in RefreshMe, which re-renders, refreshes the grid,
''' shows the selected encoder values and lays out the min/max labels along the rendered area's
''' edges.
''' </summary>
Friend Class CamTrackCal_EncoderTable

    Public Event TableChanged()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Combo index 0 corresponds to point source 0, heat map value -1 and resolution 64, so
        ' each explicit setter call puts the render state in line with the initial combo
        ' selection.
        cboCurrent.SelectedIndex = 0
        CamTrackCalTableRender_SetPointSource(0)

        cboHeatMap.SelectedIndex = 0
        CamTrackCalTableRender_SetHeatMapValue(-1)

        cboResolution.SelectedIndex = 0
        CamTrackCalTableRender_SetHeatMapResolution(64)

        RefreshMe()

    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        RefreshMe()
        cboCurrent.SelectedIndex = CamTrackCalTableRender_GetPointSource()
        ' Heat map combo index is the heat map value plus one, the inverse of
        ' cboHeatMap_SelectedIndexChanged, so value -1 selects index 0.
        cboHeatMap.SelectedIndex = CamTrackCalTableRender_GetHeatMapValue() + 1
        ' Inverse of the mapping in cboResolution_SelectedIndexChanged, e.g. 256 gives index 2.
        ' Any resolution not listed falls back to index 0, which stands for 64.
        Select Case CamTrackCalTableRender_GetHeatMapResolution()
            Case 1024
                cboResolution.SelectedIndex = 4
            Case 512
                cboResolution.SelectedIndex = 3
            Case 256
                cboResolution.SelectedIndex = 2
            Case 128
                cboResolution.SelectedIndex = 1
            Case Else
                cboResolution.SelectedIndex = 0
        End Select
    End Sub

    Private Sub pnlTableRender_Load(sender As Object, e As EventArgs) Handles pnlTableRender.Load
        ' The panel's window handle is handed to the render module so it can draw into this panel.
        CamTrackCalTableRender_Init(pnlTableRender.Handle)
    End Sub

    Private Sub pnlTableRender_Paint(sender As Object, e As PaintEventArgs) Handles pnlTableRender.Paint
        RenderMe()
    End Sub

    ' Called when mouse button is pressed.
    Private Sub pnlTableRender_MouseDown( _
        ByVal sender As Object, _
        ByVal e As MouseEventArgs) Handles pnlTableRender.MouseDown

        ' Remembers the press point so MouseMove can ignore moves that stay on the same pixel.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_iLastMouseX = e.X
            m_iLastMouseY = e.Y
            CamTrackCalTableRender_SetFromMouse(e.X, e.Y)
            MainDisplay_RequestRedraw(-1)
        End If
    End Sub

    ' Called when mouse is moved.
    Private Sub pnlTableRender_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pnlTableRender.MouseMove
        ' Acts only while the left button is held and the pointer has reached a new pixel,
        ' avoiding redundant selection updates and redraws.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso _
        (e.X <> m_iLastMouseX OrElse _
        e.Y <> m_iLastMouseY) Then
            m_iLastMouseX = e.X
            m_iLastMouseY = e.Y
            CamTrackCalTableRender_SetFromMouse(e.X, e.Y)
            MainDisplay_RequestRedraw(-1)
        End If
    End Sub

    ' Called when mouse button is released.
    Private Sub pnlTableRender_MouseUp(
        ByVal sender As Object,
        ByVal e As MouseEventArgs) Handles pnlTableRender.MouseUp

        ' Acts only when both coordinates differ from the last recorded point. It then resets the
        ' stored point to -1, the no-point value.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso
        e.X <> m_iLastMouseX AndAlso
        e.Y <> m_iLastMouseY Then
            m_iLastMouseX = -1
            m_iLastMouseY = -1
            CamTrackCalTableRender_SetFromMouse(e.X, e.Y)
            MainDisplay_RequestRedraw(-1)
        End If
    End Sub

    Private Sub cboCurrent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCurrent.SelectedIndexChanged
        CamTrackCalTableRender_SetPointSource(cboCurrent.SelectedIndex)
        RefreshMe()
    End Sub

    Public Sub RefreshMe()
        Dim iEntryCnt As Integer = CamTrackCal_GetTableEntryCount()

        ' The early exit skips rendering and the label updates, leaving the min/max labels hidden.
        If iEntryCnt = -1 Then  ' -1 means graphs do not have focus. 
            lblMinFocus.Visible = False
            lblMaxFocus.Visible = False
            lblMinZoom.Visible = False
            lblMaxZoom.Visible = False
            Exit Sub
        End If

        RenderMe()

        '***********************************
        RemoveHandler CalGrid.SelectedIndexChanged, AddressOf CalGrid_SelectedIndexChanged
        CalGrid.RefreshMe()
        AddHandler CalGrid.SelectedIndexChanged, AddressOf CalGrid_SelectedIndexChanged

        '***********************************
        Dim iFocus As Integer = 9999999 'max value
        Dim iZoom As Integer = 9999999 'max value
        CamTrackCalTableRender_GetRenderedEncoderValues(iFocus, iZoom)

        IterProps.RefreshMe_EncoderValues(iFocus, iZoom)


        If iFocus <> 9999999 AndAlso iZoom <> 9999999 Then
            lblFocusValue.Text = iFocus
            lblZoomValue.Text = iZoom
        Else
            lblFocusValue.Text = "n/a"
            lblZoomValue.Text = "n/a"
        End If

        '***********************************
        Dim iMinFocusTmp As Integer = Integer.MaxValue
        Dim iMaxFocusTmp As Integer = Integer.MinValue
        Dim iMinZoomTmp As Integer = Integer.MaxValue
        Dim iMaxZoomTmp As Integer = Integer.MinValue

        Dim iCnt As Integer
        ' With zero entries the loop does not run and the extremes stay at
        ' Integer.MaxValue/MinValue. Those labels are then hidden by the visibility lines below.
        For iCnt = 0 To iEntryCnt - 1
            Dim iCurrFocus As Integer
            Dim iCurrZoom As Integer
            CamTrackCal_GetTableEntryEncoderValues(iCnt, iCurrFocus, iCurrZoom)
            iMinFocusTmp = Math.Min(iMinFocusTmp, iCurrFocus)
            iMaxFocusTmp = Math.Max(iMaxFocusTmp, iCurrFocus)
            iMinZoomTmp = Math.Min(iMinZoomTmp, iCurrZoom)
            iMaxZoomTmp = Math.Max(iMaxZoomTmp, iCurrZoom)
        Next iCnt

        ' When both focus and zoom vary, they are widened into one shared range. For example,
        ' focus 100..400 and zoom 50..300 both become 50..400.
        If iMinFocusTmp <> iMaxFocusTmp AndAlso iMinZoomTmp <> iMaxZoomTmp Then
            iMinFocusTmp = Math.Min(iMinFocusTmp, iMinZoomTmp)
            iMaxFocusTmp = Math.Max(iMaxFocusTmp, iMaxZoomTmp)
            iMinZoomTmp = Math.Min(iMinZoomTmp, iMinFocusTmp)
            iMaxZoomTmp = Math.Max(iMaxZoomTmp, iMaxFocusTmp)
        End If

        lblMinFocus.Visible = iEntryCnt > 0
        lblMaxFocus.Visible = iEntryCnt > 0
        lblMinZoom.Visible = iEntryCnt > 0
        lblMaxZoom.Visible = iEntryCnt > 0

        lblMinFocus.Text = iMinFocusTmp
        lblMaxFocus.Text = iMaxFocusTmp
        lblMinZoom.Text = iMinZoomTmp
        lblMaxZoom.Text = iMaxZoomTmp
    End Sub

    Private Sub cboHeatMap_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHeatMap.SelectedIndexChanged
        ' Inverse of the offset used in RefreshForLoadOrPop: index 0 sends value -1.
        CamTrackCalTableRender_SetHeatMapValue(cboHeatMap.SelectedIndex - 1)
        ' Re-rendering the heat map can take noticeable time, so a wait cursor is shown during the
        ' refresh.
        Me.Cursor = Cursors.WaitCursor
        RefreshMe()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CalGrid_SelectedIndexChanged(Sender As CamTrackCalGrid,
                                             ByVal Index As Integer
                                             ) Handles CalGrid.SelectedIndexChanged

        ' Passes the grid's selected row index to the render module as the selected calibration
        ' point.
        CamTrackCalTableRender_SetFromCalPoint(CalGrid.SelectedIndex)
        RefreshMe()

    End Sub

    Private Sub cboResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboResolution.SelectedIndexChanged
        ' Index 0 through 4 map to resolutions 64, 128, 256, 512 and 1024. Any other index also
        ' yields 64.
        Select Case cboResolution.SelectedIndex
            Case 4
                CamTrackCalTableRender_SetHeatMapResolution(1024)
            Case 3
                CamTrackCalTableRender_SetHeatMapResolution(512)
            Case 2
                CamTrackCalTableRender_SetHeatMapResolution(256)
            Case 1
                CamTrackCalTableRender_SetHeatMapResolution(128)
            Case Else
                CamTrackCalTableRender_SetHeatMapResolution(64)
        End Select

        Me.Cursor = Cursors.WaitCursor
        RefreshMe()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CalGrid_TableChanged(Sender As CamTrackCalGrid) Handles CalGrid.TableChanged
        ' Clears the render's calibration point selection with -1 after the table changes.
        CamTrackCalTableRender_SetFromCalPoint(-1)
        RefreshMe()

        ' Setting index 0 fires cboHeatMap_SelectedIndexChanged only if the index actually
        ' changes. That handler then sets heat map value -1 and refreshes again.
        cboHeatMap.SelectedIndex = 0
    End Sub

    Private Sub RenderMe()
        Dim iLeftTmp As Integer
        Dim iRightTmp As Integer
        Dim iTopTmp As Integer
        Dim iBottomTmp As Integer

        ' Render returns the rendered area's left, right, top and bottom offsets within the border
        ' panel. The min labels align to the left/top edges, and the max labels are pulled back by
        ' their own width/height to end at the right/bottom edges.
        CamTrackCalTableRender_Render(iLeftTmp, iRightTmp, iTopTmp, iBottomTmp)

        lblMinZoom.Left = pnlRenderTableBorder.Left + iLeftTmp
        lblMaxZoom.Left = pnlRenderTableBorder.Left + iRightTmp - lblMaxZoom.Width
        lblMinFocus.Top = pnlRenderTableBorder.Top + iTopTmp
        lblMaxFocus.Top = pnlRenderTableBorder.Top + iBottomTmp - lblMaxFocus.Height
    End Sub

    Public m_MouseX As Integer = 0
    Public m_MouseY As Integer = 0
    ''' <summary>
    ''' -1 means no previous mouse point is recorded.
    ''' </summary>
    Private m_iLastMouseX As Integer = -1
    Private m_iLastMouseY As Integer = -1

    Private Sub btnExportHeatMap_Click(sender As Object, e As EventArgs) Handles btnExportHeatMap.Click
        ' The heat map's display text from the combo is what gets passed to the export.
        Dim sHeatMap As String = cboHeatMap.SelectedItem.ToString
        CamTrackCalTableRender_ExportHeatMap(sHeatMap)
    End Sub
End Class
