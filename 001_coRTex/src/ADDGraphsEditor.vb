' Lists the ADD channels reported by the native library in a grid, with a Shown checkbox that
' mirrors whether each channel is graphed on the current page. RefreshMe rebuilds every row from
' the library. Clicking a Shown cell adds or removes that one channel. Clicking the header row or
' a column header adds or removes all channels through ShowAllChannels and HideAllChannels. Each
' row keeps its numeric device type in Tag and its device and channel names in cells, and those
' three values are the key sent back to the library.
Imports System.Runtime.InteropServices
Imports System.Text

Friend Class ADDGraphsEditor
    Inherits SmartForm

    ''' <summary>
    ''' Flipped on every header-row click, whatever the checkboxes show, so those clicks alternate
    ''' between showing all channels and hiding all channels.
    ''' </summary>
    Private m_bShowAll As Boolean = False
    ''' <summary>
    ''' Cell positions in ADDDeviceGrid; they must match the grid's column layout or values land in
    ''' the wrong cells.
    ''' </summary>
    Private Const COL_INDEX As Short = 0
    Private Const COL_DTYPE As Short = 1
    Private Const COL_DNAME As Short = 2
    Private Const COL_CNAME As Short = 3
    Private Const COL_SHOWN As Short = 4

    Protected Overrides Sub RefreshForLoadOrPop()
        HandleClosing = False
        RefreshMe()
    End Sub

    Private Sub ADDDeviceGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles ADDDeviceGrid.CellContentDoubleClick, ADDDeviceGrid.CellContentClick
        Try
            Dim intColIndex, intRowIndex As Integer
            Dim mType As Integer
            Dim strDName As String
            Dim strCName As String
            Dim newChecked As Boolean

            intRowIndex = e.RowIndex
            intColIndex = e.ColumnIndex


            ' A row index of -1 means the header row was clicked.
            If intRowIndex = -1 Then
                m_bShowAll = Not m_bShowAll
                If m_bShowAll Then
                    ShowAllChannels()
                Else
                    HideAllChannels()
                End If
            Else
                If intColIndex = COL_SHOWN Then
                    ' Change the "Shown" value
                    mType = CType(ADDDeviceGrid.Rows(intRowIndex).Tag, Integer)
                    strDName = ADDDeviceGrid.Item(COL_DNAME, intRowIndex).Value.ToString
                    strCName = ADDDeviceGrid.Item(COL_CNAME, intRowIndex).Value.ToString

                    ' The checkbox is flipped in code and written back, so the grid changes at
                    ' once; the library is then told to add the channel when the result is True
                    ' and remove it when False.
                    newChecked = Not CType(ADDDeviceGrid.Item(intColIndex, intRowIndex).Value, Boolean)
                    ADDDeviceGrid.Item(intColIndex, intRowIndex).Value = newChecked

                    If newChecked = True Then
                        EVaRT_dll_Declarations.ADDGraphs_AddADDChannelToCurrentPage(mType, strDName, strCName)
                    Else
                        EVaRT_dll_Declarations.ADDGraphs_RemoveADDChannelFromCurrentPage(mType, strDName, strCName)
                    End If
                End If
            End If
            ' A redraw is requested on every click, including clicks on cells outside the Shown
            ' column.
            EVaRT_dll_Declarations.MainDisplay_RequestRedrawType(TYPE_ADD_GRAPHS)
        Catch exData As DataException
            MessageBox.Show("Data exception in MouseDown event for Analog Popup = " + exData.ToString)
        Catch exFormat As FormatException
            MessageBox.Show("Format exception in MouseDown event for Analog Popup = " + exFormat.ToString)
        Catch ex As Exception
            MessageBox.Show("AnalogGrid_CellContentClick exception for Analog Popup = " + ex.ToString)
        End Try
    End Sub

    Sub HideAllChannels()
        EVaRT_dll_Declarations.ADDGraphs_RemoveAllADDChannelsFromCurrentPage()
        ' The checkboxes are rebuilt from the library's answers rather than cleared directly, so
        ' they show what the library actually graphs.
        RefreshMe()
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw2(TYPE_ADD_GRAPHS, 0)
    End Sub

    Sub ShowAllChannels()
        Dim iIndex As Integer
        Dim mType As Integer
        Dim strDName As String
        Dim strCName As String
        ' Every listed row is sent, including rows already graphed.
        For iIndex = 0 To ADDDeviceGrid.Rows.Count - 1
            mType = CType(ADDDeviceGrid.Rows(iIndex).Tag, Integer)
            strDName = ADDDeviceGrid.Item(COL_DNAME, iIndex).Value.ToString
            strCName = ADDDeviceGrid.Item(COL_CNAME, iIndex).Value.ToString
            EVaRT_dll_Declarations.ADDGraphs_AddADDChannelToCurrentPage(mType, strDName, strCName)
        Next
        RefreshMe()
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw2(TYPE_ADD_GRAPHS, 0)
    End Sub

    Sub RefreshMe()
        ' A hidden form skips the rebuild; the VisibleChanged handler calls this again when the
        ' form is shown, so the grid is rebuilt before it is seen.
        If Not Visible Then Exit Sub
        Dim iChannel As Integer
        ' One buffer is reused for every string the library writes; each result is copied out with
        ' ToString before the next call overwrites it.
        Dim strName As New StringBuilder(1024)
        Dim strTypeString As String
        Dim strDeviceName As String
        Dim strChanName As String
        Dim iRow As Integer
        Dim mType As Integer

        ADDDeviceGrid.Rows.Clear()
        ' Build the list from the shared memory devices 
        Dim newChecked As Boolean
        Dim iCount As Integer
        Dim iDevice As Integer
        ' With a count of zero the loop does not run and the grid is left empty.
        iCount = EVaRT_dll_Declarations.ADD_GetChannelCount(-1)
        For iChannel = 0 To iCount - 1
            ' Each channel maps to a device index, and that index is used to read the device's
            ' type and name.
            iDevice = EVaRT_dll_Declarations.ADD_GetChannelDevice(-1, iChannel)
            mType = EVaRT_dll_Declarations.ADD_GetDeviceType(-1, iDevice)
            EVaRT_dll_Declarations.DEV_GetTypeString(mType, strName)
            strTypeString = strName.ToString
            EVaRT_dll_Declarations.ADD_GetDeviceName(-1, iDevice, strName)
            strDeviceName = strName.ToString
            EVaRT_dll_Declarations.ADD_GetChannelName(-1, iChannel, strName)
            strChanName = strName.ToString

            iRow = ADDDeviceGrid.Rows.Add()
            ' The numeric type goes in Tag because the library calls need the number, while the
            ' cell shows only the type string.
            ADDDeviceGrid.Rows(iRow).Tag = mType
            ADDDeviceGrid.Item(COL_DTYPE, iRow).Value = strTypeString
            ADDDeviceGrid.Item(COL_DNAME, iRow).Value = strDeviceName
            ADDDeviceGrid.Item(COL_CNAME, iRow).Value = strChanName

            newChecked = EVaRT_dll_Declarations.ADDGraphs_IsChannelBeingGraphedOnCurrentPage(mType, strDeviceName, strChanName)
            ADDDeviceGrid.Item(COL_SHOWN, iRow).Value = newChecked
        Next iChannel
    End Sub

    Private Sub ADDDevicePopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RememberState()
        ' RememberState runs for every close. Only a close by the user is cancelled and turned
        ' into hiding, so the form can be shown again later; other close reasons let the form
        ' close.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Visible = False
        End If
    End Sub

    Private Sub ADDDevicePopup_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            RefreshMe()
        End If
    End Sub

    Private Sub ADDDeviceGrid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles ADDDeviceGrid.ColumnHeaderMouseClick
        Dim bSomeChecked As Boolean
        Dim bAllEqual, bValue As Boolean
        bSomeChecked = False
        bAllEqual = True
        For iRow As Integer = 0 To ADDDeviceGrid.Rows.Count - 1 Step 1
            bValue = CType(ADDDeviceGrid.Item(COL_SHOWN, iRow).Value, Boolean)
            If bValue = True Then bSomeChecked = True
            ' Each row is compared with row 0. For example, states True, False, True give
            ' bSomeChecked True and bAllEqual False, so everything is shown. All True hides
            ' everything. All False shows everything.
            If bValue <> CType(ADDDeviceGrid.Item(COL_SHOWN, 0).Value, Boolean) Then bAllEqual = False
        Next

        ' If some channels are being graphed, then hide all...
        If bSomeChecked Then
            ' If all channels in the analogboard are equal, then hide all
            If bAllEqual = True Then
                HideAllChannels()
            Else
                ' If some values are showing, show them all
                ShowAllChannels()
            End If
        Else
            ' No analog channels are shown so we should show all
            ShowAllChannels()
        End If
    End Sub

    Public Sub CaptureChangedHandler()
        ' After the library reconnects to its channels, the grid is rebuilt from its current
        ' channel list.
        EVaRT_dll_Declarations.AnalogGraphs_RefreshConnectionToChannels()
        RefreshMe()
    End Sub

End Class
