' Shows the analog channels in a grid whose Visible checkbox decides whether each channel is
' graphed on the current analog graph page. RefreshMe rebuilds the grid from three sources:
' enabled conventional channel slots, force-plate rows when running live from SOURCE_E1, and
' existing graphs whose channel is no longer active. Checkbox clicks and clicks on the Visible
' column header add or remove channels by name through the AnalogGraphs_ calls, then request an
' analog redraw. Capture and program-mode changes reconnect graphs and rebuild the grid, and a
' user close only hides the form.
Option Explicit On
Imports coRTex.EVaRT_dll_Declarations

Partial Friend Class AnalogPopup
    Inherits SmartForm

    Private m_bShowAll As Boolean = False

    'COLUMNS
    Const COL_INDEX As Short = 0
    Const COL_NAMES As Short = 1
    Const COL_VISIB As Short = 2
    Const COL_RANGE As Short = 3

    'FOR CORTEX CHANNELS (aka "Conventional Analog Channels")
    Const ANALOGPOPUPREQUEST As Short = 0
    ''' <summary>
    ''' Upper bound of the slot scan in RefreshMe, so slot indexes 0 through 319 are the only ones
    ''' ever examined.
    ''' </summary>
    Public Const MAX_NUM_ANALOG_CHANNELS As Integer = 320

    ''' <summary>
    ''' Handed to PropertyGrid1 at the end of every successful RefreshMe.
    ''' </summary>
    Dim m_Properties As New AnalogGraphProperties
    
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both a capture change and a program-mode change run the same handler, so either one
        ' rebuilds the grid.
        coRTex.Events.CaptureChangedSubscribe(AddressOf CaptureChangedHandler) 
        coRTex.Events.ProgramModeChangedSubscribe(Sub () CaptureChangedHandler())


    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        Me.HandleClosing = False
    End Sub

    ''' <summary>
    ''' Bound to both single and double content clicks. The checkbox value is flipped here by code,
    ''' and the new value decides whether the channel is added or removed.
    ''' </summary>
    Private Sub AnalogGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles AnalogGrid.CellContentClick, AnalogGrid.CellContentDoubleClick
        Dim ChanName As String
        Dim row As Integer

        Try

            'IGNORE COLUMN AND ROW LABELS
            With AnalogGrid
                row = e.RowIndex

                ' Header clicks leave through Exit Sub, so they skip the redraw request at the
                ' end.
                If row = -1 Then Exit Sub
                ' Clicks in other columns change nothing, but they still reach the redraw request.
                If e.ColumnIndex = COL_VISIB Then
                    ChanName = CStr(.Item(COL_NAMES, row).Value)

                    'TOGGLE STATE OF CHECKBOX AND PERFORM ACTION BASED ON NEW STATE
                    .Item(COL_VISIB, row).Value = Not .Item(COL_VISIB, row).Value
                    ' The value read here is the one just written, so True means the box was
                    ' unchecked before the click.
                    If CBool(.Item(COL_VISIB, row).Value) = True Then
                        AnalogGraphs_AddAnalogChannelToCurrentPage(ChanName)
                    Else
                        AnalogGraphs_RemoveAnalogChannelFromCurrentPage(ChanName)
                    End If
                End If
            End With

            'REPAINT PLEASE
            MainDisplay_RequestRedrawType(TYPE_ANALOG)

        Catch exceptionObject As System.Data.DataException
            System.Windows.Forms.MessageBox.Show("Data exception in MouseDown event for Analog Popup = " & exceptionObject.ToString)
        Catch exceptionObject As System.FormatException
            System.Windows.Forms.MessageBox.Show("Format exception in MouseDown event for Analog Popup = " & exceptionObject.ToString)
        Catch exceptionObject As System.Exception
            MessageBox.Show("AnalogGrid_CellContentClick exception for Analog Popup = " & exceptionObject.ToString)
        End Try
    End Sub

    Public Sub HideAllChannels() 
        Dim i As Integer
        Dim n As String

        ' Every listed name is removed, including "FP" and "n/a" rows. The checkboxes are not set
        ' here; RefreshMe rebuilds them from AnalogGraphs_IsChannelBeingGraphed.
        For i = 0 To AnalogGrid.Rows.Count - 1
            n = AnalogGrid.Item(COL_NAMES, i).Value
            AnalogGraphs_RemoveAnalogChannelFromCurrentPage(n)
        Next i

        'TELL GRID TO REFRESH
        RefreshMe()

    End Sub

    Public Sub ShowAllChannels() 
        Dim i As Integer
        Dim n As String

        'REMOVE ALL Analog CHANNELS
        For i = 0 To AnalogGrid.Rows.Count - 1
            n = AnalogGrid.Item(COL_NAMES, i).Value
            AnalogGraphs_RemoveAnalogChannelFromCurrentPage(n)
        Next i

        'LOOK THROUGH EVERY AVAILABLE CORTEX CHANNEL
        For i = 0 To AnalogGrid.Rows.Count - 1
            n = AnalogGrid.Item(COL_NAMES, i).Value
            AnalogGraphs_AddAnalogChannelToCurrentPage(n)
        Next i

        'TELL GRID TO REFRESH
        RefreshMe()
    End Sub

    Public Sub RefreshMe() 
        Dim ret As Integer

        ' A hidden form skips the rebuild. AnalogPopup_VisibleChanged calls RefreshMe when the
        ' form is shown again, so the grid catches up then.
        If Not Visible Then Exit Sub

        Dim str As New System.Text.StringBuilder(256)
        Try

            'FIND MAX LABEL LENGTH (IN CHARACTERS)
            Dim maxNumChars, rows, nChannels As Integer
            Dim nEnabled As Integer
            Dim n, k As Integer

            'FIND LONGEST NAME FOR CHANNEL
            nChannels = Context_GetNumberOfActiveChannels()
            maxNumChars = 0
            n = 0
            rows = 0
            While (True)
                nEnabled = Analog_GetEnabled(n, ANALOGPOPUPREQUEST)
                If nEnabled <> 0 Then
                    k = Context_GetAnalogChannelName(n, str)
                    If (k > maxNumChars) Then maxNumChars = k
                    rows += 1
                End If
                If (rows = nChannels) Then Exit While
                n += 1
                If (n > MAX_NUM_ANALOG_CHANNELS - 1) Then Exit While
            End While
            ' The longest name length is clamped to 8..40 characters; a longest name of 3 gives 8
            ' and one of 55 gives 40.
            If (maxNumChars < 8) Then
                maxNumChars = 8
            ElseIf (maxNumChars > 40) Then
                maxNumChars = 40
            End If

            Dim bVisible As Boolean
            Dim nRow, ContextGains As Integer

            ' Every refresh rebuilds all rows from scratch, so row indexes do not stay the same
            ' across refreshes.
            AnalogGrid.Rows.Clear()
            rows = 0
            n = 0
            While (True)

                'DOES CH EXIST?
                nEnabled = Analog_GetEnabled(n, ANALOGPOPUPREQUEST)
                If nEnabled <> 0 Then

                    'ARE WE GETTING ACTIVE CHANNEL INFO - Should work for Analog & EMG
                    ret = Context_GetAnalogChannelName(n, str)


                    ' A slot with an empty name gets no row. It is still counted in rows, so this
                    ' loop stops at the same slot as the first pass.
                    If (ret > 0) Then

                        'ADD ONE ROW TO GRID PER CHANNEL
                        nRow = AnalogGrid.Rows.Add()

                        'LOOK FOR THIS IDENTIFIER IN ARRAY (WILL BE CASE INSENSITIVE)
                        Dim sNativeDevName As String
                        sNativeDevName = str.ToString

                        bVisible = AnalogGraphs_IsChannelBeingGraphed(sNativeDevName)
                        ContextGains = Analog_GetGain(n, 0)

                        'FILL IN Local DATA VIA API INTO GRID
                        AnalogGrid.Item(COL_INDEX, nRow).Tag = n
                        AnalogGrid.Item(COL_INDEX, nRow).Value = n + 1
                        AnalogGrid.Item(COL_NAMES, nRow).Value = str.ToString
                        AnalogGrid.Item(COL_VISIB, nRow).Value = bVisible
                        ' The gain is read with a second argument of 0 and shown as text in the
                        ' range column.
                        AnalogGrid.Item(COL_RANGE, nRow).Value = ConvertGainToString(ContextGains)
                    End If
                    rows += 1
                End If

                If (rows = nChannels) Then Exit While
                n += 1
                If (n > MAX_NUM_ANALOG_CHANNELS - 1) Then Exit While
            End While

            'NOW, IF WE ARE RUNNING USB, GO AND GET THE LIST OF AMTI CHANNELS
            Dim i As Integer
            ' Force-plate rows are added only when g_ProgramMode is LIVEMODE and
            ' g_iCollectionSource is SOURCE_E1. Their Tag is the position in that channel list,
            ' Index shows "FP", and the range is left blank.
            If (g_ProgramMode = LIVEMODE And g_iCollectionSource = SOURCE_E1) Then
                Dim max As Integer
                'GET NUMBER OF CHANNELS FROM Cortex ITSELF incase this changed between calls to this function
                max = AMTI_GetNumberOfChannels()

                For i = 0 To max - 1

                    'ADD ONE ROW TO GRID PER CHANNEL
                    nRow = AnalogGrid.Rows.Add()

                    'LOOK FOR THIS IDENTIFIER IN ARRAY (WILL BE CASE INSENSITIVE)
                    AMTI_GetChannelName(i, str)
                    Dim sNativeDevName As String
                    sNativeDevName = str.ToString

                    bVisible = AnalogGraphs_IsChannelBeingGraphed(sNativeDevName)

                    'FILL IN Local DATA VIA API INTO GRID
                    AnalogGrid.Item(COL_INDEX, nRow).Value = "FP"
                    AnalogGrid.Item(COL_INDEX, nRow).Tag = i
                    AnalogGrid.Item(COL_NAMES, nRow).Value = str.ToString
                    AnalogGrid.Item(COL_VISIB, nRow).Value = bVisible
                    AnalogGrid.Item(COL_RANGE, nRow).Value = ""
                Next i
            End If

            Dim numberOfGraphs As Integer
            numberOfGraphs = AnalogGraphs_GetNumberOfGraphs()
            ' The third pass adds a row for each graph whose packed active index is -1, meaning
            ' its channel is not active. Such rows are always checked, carry Tag -1, and show
            ' "n/a" and "unknown". Graphs that return an empty name get no row.
            For i = 0 To numberOfGraphs - 1
                Dim n_packed_active As Integer
                n_packed_active = AnalogGraphs_GetPackedActiveIndex(i)
                If n_packed_active = -1 Then
                    'This graph refers to an inactive channel
                    AnalogGraphs_GetChannelName(i, str)
                    If str.Length <> 0 Then
                        nRow = AnalogGrid.Rows.Add()
                        AnalogGrid.Item(COL_INDEX, nRow).Tag = -1
                        AnalogGrid.Item(COL_INDEX, nRow).Value = "n/a"
                        AnalogGrid.Item(COL_NAMES, nRow).Value = str.ToString
                        AnalogGrid.Item(COL_VISIB, nRow).Value = True
                        AnalogGrid.Item(COL_RANGE, nRow).Value = "unknown"
                    End If
                End If
            Next

            PropertyGrid1.SelectedObject = m_Properties
        Catch exceptionObject As System.ArgumentOutOfRangeException
            System.Windows.Forms.MessageBox.Show("Argument out of range exception in UpdateGrid event for Analog Popup = " & exceptionObject.ToString)
        Catch exceptionObject As System.Data.DataException
            System.Windows.Forms.MessageBox.Show("Data exception in UpdateGrid event for Analog Popup = " & exceptionObject.ToString)
        Catch exceptionObject As System.FormatException
            System.Windows.Forms.MessageBox.Show("Format exception in UpdateGrid event for Analog Popup = " & exceptionObject.ToString)
        Catch exceptionObject As System.Exception
            MessageBox.Show("Analog popup UpdateGrid() exception = " & exceptionObject.ToString)
        End Try
    End Sub

  
    ''' <summary>
    ''' RememberState runs for every close reason. Only a user close is cancelled and turned into
    ''' hiding, so the same form instance and its state are reused, while other close reasons let
    ''' the form actually close.
    ''' </summary>
    Private Sub AnalogPopup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RememberState()

        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If

    End Sub

    Private Sub AdjustAlignment_Button_Click(sender As System.Object, e As System.EventArgs) Handles AdjustAlignment_Button.Click
        My.Forms.AnalogUserSyncDialog.LoadOrPop()

    End Sub

    Private Sub AnalogPopup_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If (Me.Visible) Then
            RefreshMe()
        End If
    End Sub

    ''' <summary>
    ''' A click on the Visible column header hides all channels only when every row is already
    ''' checked. Otherwise it shows all of them: all unchecked sets bAllVisible to False, and a mix
    ''' sets bAllTheSame to False. With no rows the loop does not run and ShowAllChannels is called
    ''' on an empty grid.
    ''' </summary>
    Private Sub AnalogGrid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles AnalogGrid.ColumnHeaderMouseClick
        Dim bAllVisible As Boolean
        Dim bAllTheSame As Boolean

        bAllVisible = False
        bAllTheSame = True

        If e.ColumnIndex = COL_VISIB Then
            For i As Integer = 0 To AnalogGrid.Rows.Count - 1
                Dim v As Boolean = AnalogGrid.Item(COL_VISIB, i).Value 
                If v Then bAllVisible = True
                ' Each row is compared against row 0, so bAllTheSame stays True only when every
                ' checkbox matches the first one.
                Dim first As Boolean = AnalogGrid.Item(COL_VISIB, 0).Value 
                If v <> first Then bAllTheSame = False
            Next

            If bAllVisible = True Then
                If bAllTheSame Then
                    Me.HideAllChannels()
                Else
                    Me.ShowAllChannels()
                End If
            Else
                Me.ShowAllChannels()
            End If

        End If
        ' A redraw is requested for a click on any column header, not just the Visible one.
        MainDisplay_RequestRedrawType(TYPE_ANALOG)
    End Sub

    Public Sub CaptureChangedHandler() 
        ' Reconnecting comes before RefreshMe, so IsChannelBeingGraphed and the packed active
        ' indexes are read after the new channel set is in place.
        AnalogGraphs_RefreshConnectionToChannels()
        RefreshMe()
    End Sub
End Class
