' Shows and edits the analog channel setup in a grid with one row per channel, backed by the
' Analog_* calls that store channel names, enabled flags, gain codes, the sample-rate multiple and
' the terminal configuration. RefreshMe rebuilds the whole panel from that store on load and on
' every capture-changed broadcast. PopulateChannelsGrid creates the rows, and RefreshRowValues
' fills each row from stored values. Cell edits, a context menu of force-plate name layouts and
' muscle names, and the rate and terminal controls write back through the same calls, then refresh
' the grid, AnalogPopup and the main form's analog graphics. Option Compare Text makes every
' string comparison here case-insensitive, including the empty-name checks and the Select Case on
' menu tags.
Option Compare Text
Imports System.ComponentModel.Design
Imports System.Text
Imports CortexTypes

Friend Class AnalogControl
    Inherits MyUserControl
    ''' <summary>
    ''' True only while RefreshMe runs. CB_TerminalConfig_SelectedIndexChanged checks it so that
    ''' setting SelectedIndex from the stored value does not write that value back and call
    ''' RefreshMe again.
    ''' </summary>
    Private m_bRefreshing As Boolean
    ''' <summary>
    ''' Channel count from the last PopulateChannelsGrid. The clear-all and toggle-all loops are
    ''' bounded by it, so it stays zero until the grid has been built once.
    ''' </summary>
    Private m_nRowsAnalog As Integer
    Private Const SETUPPANELREQUEST = 1 'Passed when one wants to program the state of controls

    ''' <summary>
    ''' Column indexes into ChannelsGrid. Cells are read and written only by these indexes, so they
    ''' must match the column order the designer creates.
    ''' </summary>
    Private Const COL_CHANNEL_NUMBER = 0
    Private Const COL_CHANNEL_NAME = 1
    Private Const COL_CHANNEL_ACTIVE = 2
    Private Const COL_CHANNEL_GAIN = 3

    Private Const ANA_RATE_DIRECT = 0
    Private Const ANA_RATE_MULTIPLE = 1

    ''' <summary>
    ''' Fixed upper bound used by the name scan in AnalogNamesExist and the range check in
    ''' RefreshRowValues, separate from the channel count the grid shows.
    ''' </summary>
    Private Const MAX_NUM_ANALOG_CHANNELS = 320
    Private Const MAX_NUM_EMG_CHANNELS = 16

    Dim DefaultRowStyle As New DataGridViewCellStyle
    Dim EMGRowStyle As New DataGridViewCellStyle

    ''' <summary>
    ''' InitializeComponent must run before the subscription, because RefreshMe touches the grid and
    ''' other designer controls whenever a capture change is broadcast.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Register OnCaptureChanged() when a payload of this type is broadcast
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)

    End Sub

    ''' <summary>
    ''' Fills one row's name, active and gain cells from the store, for the channel given in the
    ''' row's number cell. That cell shows a 1-based number, so it is converted to the 0-based index
    ''' the Analog_* calls take: a row showing "5" reads channel 4. Rows whose number falls outside
    ''' the range are left untouched. A channel with no name gets Active unticked and its gain
    ''' blanked whatever is stored, so the grid shows gains only for named channels.
    ''' </summary>
    Private Sub RefreshRowValues(ByRef Row As DataGridViewRow)
        Dim szChannel As New StringBuilder(256)
        Dim nChannel As Integer
        Dim bActive As Boolean
        Dim nGainCode As Integer

        'Channel number
        nChannel = CInt(Row.Cells(COL_CHANNEL_NUMBER).Value) - 1

        'Name Start==============================================
        If nChannel < 0 Or nChannel > MAX_NUM_ANALOG_CHANNELS Then Exit Sub

        ' An empty name after this call means the channel is unnamed, and that decides which
        ' branch below runs.
        Analog_GetChannelName(nChannel, szChannel)

        'If we have a Gain and no channel name, clear gain
        If szChannel.ToString.Length = 0 Then
            Row.Cells(COL_CHANNEL_NAME).Value = ""
            Row.Cells(COL_CHANNEL_ACTIVE).Value = False
            Row.Cells(COL_CHANNEL_GAIN).Value = ""
            Exit Sub
        Else
            Row.Cells(COL_CHANNEL_NAME).Value = szChannel.ToString
            ' CBool turns any nonzero result into a ticked box.
            bActive = CBool(Analog_GetEnabled(nChannel, 1))
            Row.Cells(COL_CHANNEL_ACTIVE).Value = bActive
        End If
        'Name Stop=================================================

        'GAIN START========================================
        nGainCode = Analog_GetGain(nChannel, 1)
        ' A gain code of 0 means no gain has been set, the same meaning SetGainIfNotSet relies on.
        ' The cell is therefore blanked instead of converted.
        If (nGainCode = 0) Then
            Row.Cells(COL_CHANNEL_GAIN).Value = ""
        Else
            Row.Cells(COL_CHANNEL_GAIN).Value = ConvertGainToString(nGainCode)
        End If
        'GAIN STOP==============================================
    End Sub ' RefreshRowValues()


    ''' <summary>
    ''' Updates the existing rows in place without recreating them, so the row count stays what
    ''' PopulateChannelsGrid last built. Use PopulateChannelsGrid instead when the channel count may
    ''' have changed.
    ''' </summary>
    Private Sub RefreshListValues()
        'This re-loads the contents of the channel name and gain
        'values from the database into the grid.  Each row in the
        'grid corresponds to a channel.

        'Loop through each channel
        For Each Row As DataGridViewRow In ChannelsGrid.Rows

            'Name===============================================
            RefreshRowValues(Row)
            'End Name===============================================

        Next
    End Sub 'RefreshListValues()


    ''' <summary>
    ''' Discards all rows and builds one row per channel reported by Analog_GetNumberOfChannels,
    ''' numbered from 1, filling each through RefreshRowValues before adding it. The pending edit is
    ''' cancelled first, so an uncommitted cell value is dropped rather than stored while the rows
    ''' are cleared. This method also updates m_nRowsAnalog, which the handlers that clear or toggle
    ''' all channels loop over.
    ''' </summary>
    Public Sub PopulateChannelsGrid()
        'Initializes the ChannelsGrid
        Dim i As Integer
        Dim szChannelName As New StringBuilder(256)
        Dim bChannelNamesExist As Boolean
        bChannelNamesExist = AnalogNamesExist()

        m_nRowsAnalog = Analog_GetNumberOfChannels()

        ChannelsGrid.CancelEdit()
        ChannelsGrid.Rows.Clear()


        'This loop puts titles to left of the text boxes in the User Channel list
        For i = 0 To m_nRowsAnalog - 1
            Dim rNew As New DataGridViewRow()
            rNew.Height = 18
            ' CreateCells gives the detached row one cell per grid column, so the column-index
            ' constants work before the row is added.
            rNew.CreateCells(ChannelsGrid)
            rNew.DefaultCellStyle = ChannelsGrid.DefaultCellStyle

            ' Row i gets the text of i + 1, which RefreshRowValues parses back and decrements: row
            ' 0 shows "1" and reads channel 0. Row index therefore always equals channel index.
            rNew.Cells(COL_CHANNEL_NUMBER).Value = (i + 1).ToString()

            RefreshRowValues(rNew)

            'Add this newly created row into the grid
            ChannelsGrid.Rows.Add(rNew)
        Next i

    End Sub 'PopulateChannelsGrid


    ''' <summary>
    ''' Returns True at the first of channels 0 to 319 whose stored name is non-empty. The scan
    ''' covers the fixed maximum rather than the current channel count.
    ''' </summary>
    Private Function AnalogNamesExist() As Boolean
        'Sees if any of the Analog channels have names
        Dim nChannel As Integer
        Dim szChannelName As New StringBuilder(256)

        For nChannel = 0 To MAX_NUM_ANALOG_CHANNELS - 1
            Analog_GetChannelName(nChannel, szChannelName)
            If szChannelName.Length > 0 Then
                Return True
            End If
        Next nChannel

        ' Every channel from 0 to MAX_NUM_ANALOG_CHANNELS - 1 was read and none had a name.
        Return False

    End Function


    ''' <summary>
    ''' Rebuilds the whole panel from stored values: grid rows, the sample-rate multiple, the
    ''' computed rate label and the terminal configuration. m_bRefreshing is raised for the whole
    ''' run, so the SelectedIndex assignment does not write back through the combo's change handler.
    ''' It is lowered on both the normal path and the error path. An exception is shown in a message
    ''' box instead of passing to the caller, which may be the capture-changed broadcast.
    ''' </summary>
    Sub RefreshMe()
        Dim nSampleMultiplier As Integer
        Dim nMIDASMultiplier As Integer
        Try
            Dim bIsEMG As Boolean

            'Saves the property values of the current row
            bIsEMG = False
            m_bRefreshing = True

            ChannelsGrid.CancelEdit()

            'Sets up Channel contents
            PopulateChannelsGrid()

            'Force 1 pixels between rows
            ChannelsGrid.RowTemplate.Height = 18
            ChannelsGrid.RowTemplate.MinimumHeight = 12

            mnuShow.Checked = False
            mnuShow.Enabled = False 'not yet implemented

            ' Only the second value, the multiple applied to the camera capture rate, is shown
            ' here. The label's rate is recomputed separately.
            Analog_GetSampleRate2(nMIDASMultiplier, nSampleMultiplier)

            MyTextEdit_SampleRateMultiple.SetText(CStr(nSampleMultiplier))
            ' -1 tells SetSampleRateLabel to compute the rate instead of showing a given value.
            SetSampleRateLabel(-1)

            ChannelsGrid.ClearSelection()
            ' The combo index is the stored terminal configuration value itself, so the order of
            ' the combo's items must match those values.
            CB_TerminalConfig.SelectedIndex = Analog_GetTerminalConfig()

            ChannelsGrid.Visible = True
            m_bRefreshing = False

        Catch ex As Exception
            MsgBox("Error in RefreshMe" & ex.Message, MsgBoxStyle.OkOnly, Nothing)
            m_bRefreshing = False
        End Try
    End Sub 'RefreshMe


    ''' <summary>
    ''' Returns the row of the first entry in SelectedCells, or 0 when nothing is selected, so menu
    ''' actions with no selection act on the first channel. Because row index equals the 0-based
    ''' channel index, callers pass the result straight to the Analog_* calls.
    ''' </summary>
    Public Function CurrentRow() As Integer
        If ChannelsGrid.SelectedCells.Count > 0 Then
            Return (ChannelsGrid.SelectedCells(0).RowIndex)
        Else
            Return 0
        End If
    End Function 'CurrentRow


    ''' <summary>
    ''' The context-menu actions act on CurrentRow, so a right-click on a data cell selects that
    ''' cell first. Header clicks report index -1 and are ignored.
    ''' </summary>
    Private Sub DataGridViewAnalog_CellMouseDown(sender As Object, e As Windows.Forms.DataGridViewCellMouseEventArgs) Handles ChannelsGrid.CellMouseDown
        'Make sure adjusting a row selects the row
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ChannelsGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes six names for plate iPlate to consecutive channels starting at iChannel: forces X, Y,
    ''' Z, then moments X, Y, Z, each as a letter, the plate number and the axis. Plate 2 at channel
    ''' 6 gives F2X on channel 6 through M2Z on channel 11. Each channel gets gain code -1 only if
    ''' it has no gain yet, so existing gains survive. Under On Error Resume Next a call that raises
    ''' moves on to the next statement, and the rows are still re-read at the end.
    ''' </summary>
    Public Sub InsertAMTI(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String

        szPlate = CStr(iPlate)

        'FX
        szChannelName = "F" & szPlate & "X"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FY
        szChannelName = "F" & szPlate & "Y"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ
        szChannelName = "F" & szPlate & "Z"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'MX
        szChannelName = "M" & szPlate & "X"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'MY
        szChannelName = "M" & szPlate & "Y"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'MZ
        szChannelName = "M" & szPlate & "Z"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)

        RefreshListValues()

    End Sub 'InsertAMTI

    ''' <summary>
    ''' Eight names on consecutive channels: F, the plate number, then X1, X3, Y1, Y2, Z1, Z2, Z3
    ''' and Z4. Plate 1 at channel 0 puts F1X1 on channel 0 and F1Z4 on channel 7. The default gain
    ''' and error handling work as in the six-name layout above.
    ''' </summary>
    Public Sub InsertKistler(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String

        'Insert the 8 Kistler names in this fashion:
        'FX1, FX3, FY1, FY2, FZ1, FZ2, FZ3, FZ4
        szPlate = CStr(iPlate)

        'FX1
        szChannelName = "F" & szPlate & "X1"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FX3
        szChannelName = "F" & szPlate & "X3"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FY1
        szChannelName = "F" & szPlate & "Y1"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FY2
        szChannelName = "F" & szPlate & "Y2"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ1
        szChannelName = "F" & szPlate & "Z1"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ2
        szChannelName = "F" & szPlate & "Z2"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ3
        szChannelName = "F" & szPlate & "Z3"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ4
        szChannelName = "F" & szPlate & "Z4"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        RefreshListValues()

    End Sub 'InsertKistler

    ''' <summary>
    ''' Eight names with the plate number after a two-letter prefix: FZ plate 1 to 4, then FX plate
    ''' 14, FX plate 23, FY plate 12 and FY plate 34. Plate 3 gives FZ31 on the first channel and
    ''' FY334 on the eighth.
    ''' </summary>
    Public Sub InsertKyowaDengyo(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String

        szPlate = CStr(iPlate)
        szChannelName = "FZ" & szPlate & "1"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FZ" & szPlate & "2"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FZ" & szPlate & "3"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FZ" & szPlate & "4"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FX" & szPlate & "14"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FX" & szPlate & "23"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FY" & szPlate & "12"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "FY" & szPlate & "34"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)

        RefreshListValues()

    End Sub ' InsertKyowadengyo

    ''' <summary>
    ''' Eight names: F, the plate number, then XAB, YBD, YAC, XDC, ZA, ZB, ZC and ZD. Plate 1 at
    ''' channel 8 fills channels 8 to 15.
    ''' </summary>
    Public Sub InsertAccuGait(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String

        szPlate = CStr(iPlate)
        szChannelName = "F" & szPlate & "XAB"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "YBD"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "YAC"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "XDC"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "ZA"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "ZB"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "ZC"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        szChannelName = "F" & szPlate & "ZD"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)

        RefreshListValues()

    End Sub 'InsertAccuGait


    ''' <summary>
    ''' Uses the same six-name force-then-moment order as the first layout, with a -T suffix: plate
    ''' 1 gives F1X-T through M1Z-T.
    ''' </summary>
    Private Sub Insert6DOFTrans(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String

        szPlate = CStr(iPlate)

        'FX
        szChannelName = "F" & szPlate & "X-T"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FY
        szChannelName = "F" & szPlate & "Y-T"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ
        szChannelName = "F" & szPlate & "Z-T"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'MX
        szChannelName = "M" & szPlate & "X-T"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'MY
        szChannelName = "M" & szPlate & "Y-T"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'MZ
        szChannelName = "M" & szPlate & "Z-T"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)

        RefreshListValues()

    End Sub 'Insert6DOFTrans

    ''' <summary>
    ''' Six names with a -M suffix in the order Y1, Y2, Y3, X1, X2, Z1. Plate 1 gives F1Y1-M on the
    ''' first channel and F1Z1-M on the sixth.
    ''' </summary>
    Private Sub InsertMotekVGait(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String

        szPlate = CStr(iPlate)

        'FY1
        szChannelName = "F" & szPlate & "Y1-M"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FY2
        szChannelName = "F" & szPlate & "Y2-M"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FY3
        szChannelName = "F" & szPlate & "Y3-M"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FX1
        szChannelName = "F" & szPlate & "X1-M"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FX2
        szChannelName = "F" & szPlate & "X2-M"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)
        iChannel = iChannel + 1

        'FZ1
        szChannelName = "F" & szPlate & "Z1-M"
        Analog_SetChannelName(iChannel, szChannelName)
        SetGainIfNotSet(iChannel, -1)

        RefreshListValues()

    End Sub 'InsertMotekVGait

    ''' <summary>
    ''' Twelve names, three per sensor, with sensors taken in the order 1, 4, 2, 3 and each written
    ''' as Y, X, Z with a -TM suffix. Plate 1 at channel 0 gives F1Y1-TM, F1X1-TM and F1Z1-TM on
    ''' channels 0 to 2, and F1Z3-TM on channel 11.
    ''' </summary>
    Private Sub InsertTreadmetrix(iPlate As Integer, iChannel As Integer)
        On Error Resume Next
        Dim szChannelName As String
        Dim szPlate As String
        Dim i As Integer

        szPlate = CStr(iPlate)

        ' The array literal fixes the channel order; it is not numeric order. Sensor 4's names
        ' land on channels 3 to 5.
        For Each i In {1, 4, 2, 3}
            szChannelName = "F" & szPlate & "Y" & CStr(i) & "-TM"
            Analog_SetChannelName(iChannel, szChannelName)
            SetGainIfNotSet(iChannel, -1)
            iChannel = iChannel + 1

            szChannelName = "F" & szPlate & "X" & CStr(i) & "-TM"
            Analog_SetChannelName(iChannel, szChannelName)
            SetGainIfNotSet(iChannel, -1)
            iChannel = iChannel + 1

            szChannelName = "F" & szPlate & "Z" & CStr(i) & "-TM"
            Analog_SetChannelName(iChannel, szChannelName)
            SetGainIfNotSet(iChannel, -1)
            iChannel = iChannel + 1
        Next

        RefreshListValues()

    End Sub 'Treadmetrix

    ''' <summary>
    ''' Treats a stored gain code of 0 as unset, matching RefreshRowValues, and writes iGain only in
    ''' that case. Every caller here passes -1, the same default the cell-edit handler stores.
    ''' </summary>
    Private Sub SetGainIfNotSet(iChannel As Integer, iGain As Integer)
        'Set a default gain if no gain has been set yet
        If Analog_GetGain(iChannel, 1) = 0 Then
            Analog_SetGain(iChannel, iGain)
        End If
    End Sub

    ''' <summary>
    ''' Blanks the name and clears the enabled flag of each of the m_nRowsAnalog channels, leaving
    ''' stored gains alone. The rebuilt rows still show blank gains, because RefreshRowValues hides
    ''' the gain of unnamed channels. The grid is rebuilt rather than refreshed in place, then
    ''' AnalogPopup and the analog graphics are redrawn.
    ''' </summary>
    Private Sub Handler_ClearAllChannels(eventSender As Object, eventArgs As EventArgs)
        Dim nChannel As Integer

        'Clear each channel in the database
        For nChannel = 0 To m_nRowsAnalog - 1
            'Clear all the names
            Analog_SetChannelName(nChannel, "")
            Analog_SetEnabled(nChannel, 0)
        Next nChannel
        PopulateChannelsGrid()
        AnalogPopup.RefreshMe()

        MainForm.RedrawGraphics(TYPE_ANALOG, 0)
    End Sub 'Handler_ClearAllChannels

    ''' <summary>
    ''' Only the stored name of the selected channel is cleared. Its enabled flag and gain stay
    ''' stored, but the rebuilt row shows Active unticked and a blank gain, because RefreshRowValues
    ''' does that for unnamed channels.
    ''' </summary>
    Private Sub Handler_ClearChannel(eventSender As Object, eventArgs As EventArgs)
        Analog_SetChannelName(CurrentRow(), "")
        PopulateChannelsGrid()
        AnalogPopup.RefreshMe()

        MainForm.RedrawGraphics(TYPE_ANALOG, 0)
    End Sub 'Handler_ClearChannel

    ''' <summary>
    ''' Rows are updated in place afterwards. A row for an unnamed channel still shows Active
    ''' unticked, because RefreshRowValues forces that.
    ''' </summary>
    Private Sub Handler_ActivateAll(eventSender As Object, eventArgs As EventArgs)
        Analog_EnableAll(1)
        RefreshListValues()
        AnalogPopup.RefreshMe()

        MainForm.RedrawGraphics(TYPE_ANALOG, 0)
    End Sub 'Handler_ActivateAll


    '##ModelId=3CEE3F94031D
    Public Sub Freeze()
        ' Locks editing of the analog setup: each row is frozen and every grid cell made
        ' read-only, and the sample-rate, terminal and multiple controls are disabled. Thaw
        ' reverses each of these steps, so the two methods must be kept in step when controls are
        ' added.
        SampleRateFrame.Enabled = False

        For Each row As DataGridViewRow In ChannelsGrid.Rows

            row.Frozen = True
            For Each c As DataGridViewCell In row.Cells
                c.ReadOnly = True
            Next
        Next

        GB_TerminalConfig.Enabled = False
        MyTextEdit_SampleRateMultiple.Enabled = False
    End Sub


    '##ModelId=3CEE3F94034B
    Public Sub Thaw()
        ' Resets ReadOnly cell by cell, so any cell made read-only elsewhere also becomes editable
        ' again.
        For Each row As DataGridViewRow In ChannelsGrid.Rows

            row.Frozen = False
            For Each c As DataGridViewCell In row.Cells
                c.ReadOnly = False
            Next
        Next
        SampleRateFrame.Enabled = True
        GB_TerminalConfig.Enabled = True
        MyTextEdit_SampleRateMultiple.Enabled = True
    End Sub


    ''' <summary>
    ''' -1 is a sentinel meaning compute the rate now; any other value is shown as given. The text
    ''' has two decimals: a rate of 400 shows "400.00".
    ''' </summary>
    Private Sub SetSampleRateLabel(fRate As Single)
        'Display the sample rate in the sample rate screen.

        If fRate = -1 Then
            fRate = ComputeAnalogSampleRate()
        End If
        SampleRateLabel.Text = Format(fRate, "#0.00")

    End Sub 'SetSampleRateLabel

    ''' <summary>
    ''' Analog rate equals the sample multiple times the camera capture rate. A multiple of 10 at
    ''' 120.0 frames per second gives 1200. Only the second value from Analog_GetSampleRate2 enters
    ''' the product.
    ''' </summary>
    Private Function ComputeAnalogSampleRate() As Single
        Dim nMIDASMultiplier As Integer, nSampleMultiplier As Integer, fCameraRate As Single


        fCameraRate = Midas_GetCameraCaptureRateAsFloat()
        Analog_GetSampleRate2(nMIDASMultiplier, nSampleMultiplier)

        Return (nSampleMultiplier * fCameraRate)

    End Function


    Private Sub DataGridViewError(sender As Object, e As DataGridViewDataErrorEventArgs)

        'Error Trap
        'We get a row change error when the user types in a new row.

        MsgBox("DataGridView Data error = : " & e.Exception.InnerException.ToString, MsgBoxStyle.OkOnly, Nothing)

    End Sub


    ''' <summary>
    ''' A click in the Active column with row index -1, the header row, switches all channels for
    ''' which Analog_GetChannelName returns True together. If any of them is disabled, all of them
    ''' are enabled; otherwise all are disabled. Three such channels with one off become all on, and
    ''' a second click turns all three off. The Active cells are set directly instead of rebuilding
    ''' the rows. Clicks on data cells do nothing here.
    ''' </summary>
    Private Sub DataGridViewAnalog_CellContentClick(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles ChannelsGrid.CellContentClick
        'Raised when the mouse is clicked on a cell

        'Set Flags
        'Find out which cell was selected, then set a flag

        Dim bSetFlag As Boolean
        Dim i As Integer
        Dim szChannelName As New StringBuilder(256)


        If e.RowIndex = -1 And e.ColumnIndex = COL_CHANNEL_ACTIVE Then
            'Find out if we are checking or unchecking all of the active flags.
            'Active column clicked.  Toggle all state
            bSetFlag = False

            For i = 0 To m_nRowsAnalog - 1
                If Analog_GetChannelName(i, szChannelName) Then
                    If Analog_GetEnabled(i, 1) = 0 Then
                        bSetFlag = True
                        Exit For
                    End If
                End If
            Next i
            If bSetFlag Then
                For i = 0 To m_nRowsAnalog - 1
                    If Analog_GetChannelName(i, szChannelName) Then
                        Analog_SetEnabled(i, 1)
                        ChannelsGrid.Item(COL_CHANNEL_ACTIVE, i).Value = True
                    End If
                Next i
            Else
                For i = 0 To m_nRowsAnalog - 1
                    If Analog_GetChannelName(i, szChannelName) Then
                        Analog_SetEnabled(i, 0)
                        ChannelsGrid.Item(COL_CHANNEL_ACTIVE, i).Value = False
                    End If
                Next i
            End If

            AnalogPopup.RefreshMe()

            MainForm.RedrawGraphics(TYPE_ANALOG, 0)

        End If

    End Sub

    ''' <summary>
    ''' A checkbox change stays pending until the cell leaves edit mode. Clearing the current cell
    ''' as soon as the Active cell turns dirty commits the edit and raises CellEndEdit, so the new
    ''' state is stored at once.
    ''' </summary>
    Private Sub ChannelsGrid_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles ChannelsGrid.CurrentCellDirtyStateChanged
        'In order to respond immediate to the click of the CHECKBOX once it was
        'changed we must handle the notification from the gridview.
        If ChannelsGrid.IsCurrentCellDirty AndAlso ChannelsGrid.CurrentCell.ColumnIndex = COL_CHANNEL_ACTIVE Then
            ChannelsGrid.CurrentCell = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Stores the edited cell, using the row index as the 0-based channel. Ticking Active on a row
    ''' without a gain stores code -1, and on a row without a name stores a default name, then
    ''' re-reads all rows so the defaults appear. A blank name clears the enabled flag and blanks
    ''' the Active and Gain cells. Every case except the blank name ends by refreshing AnalogPopup
    ''' and the graphics; the blank-name case exits before that.
    ''' </summary>
    Private Sub DataGridViewAnalog_CellEndEdit(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles ChannelsGrid.CellEndEdit
        'Called when a user has finished entering a value into a cell of the Analog grid.
        'Will typically copy the content of the calling cell into the database.

        Dim nGainCode As Integer
        Dim szGain As String
        Dim szActive As String
        Dim bActive As Boolean
        Dim bSet As Boolean

        Select Case e.ColumnIndex

            Case COL_CHANNEL_GAIN
                szGain = CStr(ChannelsGrid.Item(e.ColumnIndex, e.RowIndex).Value)
                nGainCode = ConvertStringToGain(szGain)
                ' Stores whatever code ConvertStringToGain returns for the typed text.
                Analog_SetGain(e.RowIndex, nGainCode)


            Case COL_CHANNEL_ACTIVE

                'If the channel is empty, add a a default channel name.
                bSet = False

                ' This is already the new state, because CurrentCellDirtyStateChanged committed
                ' the checkbox before this handler ran.
                bActive = CBool(ChannelsGrid.Item(e.ColumnIndex, e.RowIndex).Value)
                If bActive Then
                    szGain = CStr(ChannelsGrid.Item(COL_CHANNEL_GAIN, e.RowIndex).Value)
                    ' An empty cell gives Nothing from CStr, and VB string comparison treats
                    ' Nothing as equal to "".
                    If szGain = "" Then
                        Analog_SetGain(e.RowIndex, -1)
                        bSet = True
                    End If
                    szGain = CStr(ChannelsGrid.Item(COL_CHANNEL_NAME, e.RowIndex).Value)
                    If szGain = "" Then 'We have a channel name without a channel
                        ' The default name is C plus the 1-based row number, so row index 4
                        ' becomes C5, matching its number cell.
                        szGain = "C" & CStr(e.RowIndex + 1)
                        Analog_SetChannelName(e.RowIndex, szGain)
                        bSet = True
                    End If

                End If

                Analog_SetEnabled(e.RowIndex, bActive)
                ' Only a full re-read shows the gain or name just defaulted in the store; when
                ' nothing was defaulted, the cells already match.
                If bSet Then
                    RefreshListValues()
                End If

            Case COL_CHANNEL_NAME

                szActive = CStr(ChannelsGrid.Item(e.ColumnIndex, e.RowIndex).Value)

                ' An empty cell converts to Nothing, so it is turned into "" before being stored
                ' as the name.
                If szActive Is Nothing Then szActive = ""

                If szActive Is Nothing Then MsgBox("str is still nothing", MsgBoxStyle.OkOnly, Nothing)
                Analog_SetChannelName(e.RowIndex, szActive)
                If szActive = "" Then
                    Analog_SetEnabled(e.RowIndex, 0)
                    ChannelsGrid.Item(COL_CHANNEL_ACTIVE, e.RowIndex).Value = False
                    ChannelsGrid.Item(COL_CHANNEL_GAIN, e.RowIndex).Value = "" 'Make the gain invisible.
                    Exit Sub
                Else

                    ' A newly named channel without a gain gets code -1 both in the store and,
                    ' through ConvertGainToString, in the cell. The row then matches what
                    ' RefreshRowValues would show.
                    szGain = CStr(ChannelsGrid.Item(COL_CHANNEL_GAIN, e.RowIndex).Value)
                    If szGain = "" Then
                        Analog_SetGain(e.RowIndex, -1)
                        Dim nTempGain As Integer = -1
                        szGain = ConvertGainToString(nTempGain)
                        ChannelsGrid.Item(COL_CHANNEL_GAIN, e.RowIndex).Value = szGain
                    End If
                End If
        End Select

        AnalogPopup.RefreshMe()

        MainForm.RedrawGraphics(TYPE_ANALOG, 0)

    End Sub

    ''' <summary>
    ''' Fills the panel from stored values, then builds the context menu once. The menu's plate
    ''' counts come from the channel count at load time, and nothing here rebuilds the menu later.
    ''' </summary>
    Private Sub AnalogControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshMe()
        BuildMenu(mnuChannelNamesHelper)
        DefaultRowStyle = ChannelsGrid.RowsDefaultCellStyle
        EMGRowStyle = ChannelsGrid.RowsDefaultCellStyle
        EMGRowStyle.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Paired with ReleaseKeyboardFocus in the Leave handler.
    ''' </summary>
    Private Sub DataGridViewAnalog_Enter(sender As Object, e As EventArgs) Handles ChannelsGrid.Enter
        'Called when the grid receives the focus
        GetKeyboardFocus(ChannelsGrid)

    End Sub

    ''' <summary>
    ''' EndEdit commits any open cell edit and raises CellEndEdit, so the value is stored before the
    ''' grid loses focus. Selection is then cleared and focus released, undoing what Enter did.
    ''' </summary>
    Private Sub DataGridViewAnalog_Leave(sender As Object, e As EventArgs) Handles ChannelsGrid.Leave
        'Should Complete any edit
        ChannelsGrid.EndEdit()
        ChannelsGrid.ClearSelection()
        ReleaseKeyboardFocus()

    End Sub

    ''' <summary>
    ''' Sends the typed multiple to Analog_SetSampleRate2 and writes the returned value back into
    ''' the box, so the box always shows what the store accepted. The rate label is recomputed from
    ''' the store, and the status bar is refreshed.
    ''' </summary>
    Private Sub MyTextEdit_SampleRateMultiple_Change(sender As Object, e As EventArgs) Handles MyTextEdit_SampleRateMultiple.Change

        Dim nSet As Integer


        nSet = CInt(MyTextEdit_SampleRateMultiple.Text)

        nSet = Analog_SetSampleRate2(1, nSet)

        MyTextEdit_SampleRateMultiple.SetText(CStr(nSet))

        SetSampleRateLabel(-1)
        MainForm.RefreshStatusBar()

    End Sub

    ''' <summary>
    ''' Adds one submenu per force-plate layout. Each submenu holds an FP item for every plate that
    ''' fits in the channel count, found by integer division by that layout's channels per plate.
    ''' With 64 channels, a divisor of 8 offers FP 1 to FP 8, 6 offers FP 1 to FP 10 and 12 offers
    ''' FP 1 to FP 5. Each submenu's Tag is the key Handler_InsertForcePlate switches on, and each
    ''' FP item's Tag is its plate number. The muscle list, a separator and the clear and activate
    ''' commands follow.
    ''' </summary>
    Private Sub BuildMenu(ByRef Root As ContextMenuStrip)

        Dim nNumberOfChannels As Integer, nNumberOfPlates As Integer, i As Integer
        Dim NewMenu As Windows.Forms.ToolStripMenuItem
        Dim NewSubMenu As Windows.Forms.ToolStripMenuItem

        nNumberOfChannels = Analog_GetNumberOfChannels()
        NewMenu = New ToolStripMenuItem("Kistler")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "Kistler"

        nNumberOfPlates = nNumberOfChannels \ 8

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("AMTI")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "AMTI"

        nNumberOfPlates = nNumberOfChannels \ 6

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("Bertec")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "Bertec"

        nNumberOfPlates = nNumberOfChannels \ 8

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("DalriZo")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "DalriZo"

        nNumberOfPlates = nNumberOfChannels \ 8

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("KyowaDengyo")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "KyowaDengyo"

        nNumberOfPlates = nNumberOfChannels \ 8

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("AMTI AccuGait")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "AMTI_AccuGait"

        nNumberOfPlates = nNumberOfChannels \ 8

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("Motek R-Mill")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "Motek_VGait"

        nNumberOfPlates = nNumberOfChannels \ 6

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        NewMenu = New ToolStripMenuItem("Treadmetrix Treadmill")
        Root.Items.Add(NewMenu)
        NewMenu.Tag = "Treadmetrix"

        ' Four sensors times three axes: the twelve names the matching insert method writes per
        ' plate.
        nNumberOfPlates = nNumberOfChannels \ (3 * 4)

        For i = 1 To nNumberOfPlates
            NewSubMenu = New ToolStripMenuItem("FP " & CStr(i), Nothing, AddressOf Handler_InsertForcePlate)
            NewSubMenu.Tag = i
            NewMenu.DropDownItems.Add(NewSubMenu)
        Next i

        BuildMusclesMenu(Root)

        Root.Items.Add(New ToolStripSeparator)

        NewMenu = New ToolStripMenuItem("Clear Channel", Nothing, AddressOf Handler_ClearChannel)
        Root.Items.Add(NewMenu)

        NewMenu = New ToolStripMenuItem("Clear ALL Channels", Nothing, AddressOf Handler_ClearAllChannels)
        Root.Items.Add(NewMenu)

        NewMenu = New ToolStripMenuItem("Activate ALL", Nothing, AddressOf Handler_ActivateAll)
        Root.Items.Add(NewMenu)

    End Sub ' BuildMenu()

    ''' <summary>
    ''' Reads MuscleNames.txt from the application's startup folder, one name per line, and adds a
    ''' Muscles submenu. Each item names the selected channel with its text. Blank lines are
    ''' skipped, and without the file no submenu is added. A read error is reported on the status
    ''' bar instead of propagating, so BuildMenu still goes on to add the separator and the clear
    ''' and activate commands.
    ''' </summary>
    Private Sub BuildMusclesMenu(ByRef Root As ContextMenuStrip)
        Try


            Dim MuscleScriptFilename As String = Application.StartupPath + "\MuscleNames.txt"
            Dim fs As System.IO.FileStream
            If Not System.IO.File.Exists(MuscleScriptFilename) Then Exit Sub
            fs = System.IO.File.OpenRead(MuscleScriptFilename)
            If fs Is Nothing Then Exit Sub

            Dim sr As New IO.StreamReader(fs)
            Dim NewMenu As Windows.Forms.ToolStripMenuItem
            Dim NewSubMenu As Windows.Forms.ToolStripMenuItem
            Dim sMuscle As String
            NewMenu = New ToolStripMenuItem("Muscles")
            Root.Items.Add(NewMenu)
            NewMenu.Tag = "Muscles"
            While Not sr.EndOfStream
                sMuscle = sr.ReadLine
                If sMuscle Is Nothing Then Continue While
                If sMuscle = "" Then Continue While

                NewSubMenu = New ToolStripMenuItem(sMuscle, Nothing, AddressOf Handler_AddLiteral)
                NewSubMenu.Tag = sMuscle
                NewMenu.DropDownItems.Add(NewSubMenu)
            End While
            fs.Close()
        Catch ex As Exception
            SetStatusBarText("Error reading muscle names", True)
        End Try
    End Sub

    ''' <summary>
    ''' Names the selected channel with the clicked item's text, gives it gain code -1 if no gain is
    ''' set, and re-reads the rows in place. Any exception is caught and ignored.
    ''' </summary>
    Private Sub Handler_AddLiteral(sender As Object, e As EventArgs)
        Try


            Dim item As ToolStripMenuItem
            item = CType(sender, ToolStripMenuItem)

            Analog_SetChannelName(CurrentRow, item.Text)

            SetGainIfNotSet(CurrentRow, -1)
            RefreshListValues()
        Catch ex As Exception

        End Try

    End Sub 'Handler_AddLiteral


    ''' <summary>
    ''' OwnerItem is the layout submenu that holds the clicked FP item, so its Tag string picks the
    ''' layout, matched case-insensitively under Option Compare Text. A Tag with no matching Case
    ''' writes nothing, yet the popup and graphics are still refreshed.
    ''' </summary>
    Private Sub Handler_InsertForcePlate(sender As Object, e As EventArgs)
        Try


            Dim item As ToolStripMenuItem
            item = CType(sender, ToolStripMenuItem)

            ' The parent menu's Tag picks the layout, and item.Tag is the 1-based plate number,
            ' used only inside the names. The names are always written starting at the selected
            ' row, whatever plate is chosen. Bertec and DalriZo get the six-name AMTI layout.
            Select Case CStr(item.OwnerItem.Tag)
                Case "Kistler"
                    InsertKistler(CInt(item.Tag), CurrentRow)
                Case "AMTI", "Bertec", "DalriZo"
                    InsertAMTI(CInt(item.Tag), CurrentRow)
                Case "KyowaDengyo"
                    InsertKyowaDengyo(CInt(item.Tag), CurrentRow)
                Case "AMTI_AccuGait"
                    InsertAccuGait(CInt(item.Tag), CurrentRow)
                Case "6DOF_Transducer"
                    Insert6DOFTrans(CInt(item.Tag), CurrentRow)
                Case "Motek_VGait"
                    InsertMotekVGait(CInt(item.Tag), CurrentRow)
                Case "Treadmetrix"
                    InsertTreadmetrix(CInt(item.Tag), CurrentRow)
            End Select 'SELECT
            AnalogPopup.RefreshMe()

            MainForm.RedrawGraphics(TYPE_ANALOG, 0)
        Catch ex As Exception

        End Try 'Handler_InsertForcePlate

    End Sub 'Handler_InsertForcePlate


    ''' <summary>
    ''' Also raised for values set in code on cells already in the grid, as in RefreshListValues and
    ''' the toggle-all loops. Each such write therefore refreshes AnalogPopup and redraws the
    ''' graphics too.
    ''' </summary>
    Private Sub ChannelsGrid_CellValueChanged(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles ChannelsGrid.CellValueChanged

        AnalogPopup.RefreshMe()

        MainForm.RedrawGraphics(TYPE_ANALOG, 0)


    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog. The row, column and
    ''' message are passed to MainForm.InternalError instead.
    ''' </summary>
    Private Sub ChannelsGrid_DataError(sender As Object, e As Windows.Forms.DataGridViewDataErrorEventArgs) Handles ChannelsGrid.DataError
        'Called when we get an error like due to an entry into gain
        'We dont want this error
        MainForm.InternalError("Error in analog grid cell (" & e.RowIndex & ", " & e.ColumnIndex & "): " & e.Exception.Message)
    End Sub


    ''' <summary>
    ''' Stores the combo index as the terminal configuration, then rebuilds the whole panel from the
    ''' store.
    ''' </summary>
    Private Sub CB_TerminalConfig_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_TerminalConfig.SelectedIndexChanged
        'Select the terminal device
        If m_bRefreshing Then Exit Sub
        Analog_SetTerminalConfig(CB_TerminalConfig.SelectedIndex)
        RefreshMe()
    End Sub


    ''' <summary>
    ''' Only warns during real-time mode. The click is not cancelled, so the grid still processes it
    ''' after the message box closes.
    ''' </summary>
    Private Sub ChannelsGrid_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ChannelsGrid.MouseDown
        If IsRealTime() Then
            MsgBox("Press PAUSE to adjust Analog settings", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Private Sub ForcePlateForces_Button_Click(sender As Object, e As EventArgs) Handles ForcePlateForces_Button.Click
        Action_PopupForcePlateForces()
    End Sub

    Private Sub btnFPConfig_Click(sender As Object, e As EventArgs) Handles btnFPConfig.Click
        Action_PopupForcePlateEditor()
    End Sub
End Class
