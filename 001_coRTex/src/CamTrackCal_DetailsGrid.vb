''' <summary>
''' Shows fourteen camera-tracking calibration values in a two-column property/value grid, taken
''' from a calibration table entry, from a given focus/zoom encoder position, or from the current
''' encoder readings. Every refresh ends in RefreshMe_ValuesStr, either through RefreshMe_ValuesDbl,
''' which formats numbers, or through RefreshMe_Clear, which writes dashes. The value 9999999 marks
''' unavailable data and turns the grid to dashes. Columns and rows are created on the first refresh
''' and reused afterwards.
''' </summary>
Friend Class CamTrackCal_DetailsGrid

    ''' <summary>
    ''' RefreshMe_ValuesStr reads Values up to index 13, so this must not drop below 14.
    ''' </summary>
    Private Const NUM_VALUES As Integer = 14

    Public Sub RefreshMe_Iteration(ByVal iIteration As Integer)
        Dim CalcValues(NUM_VALUES - 1) As Double

        If Not (iIteration < 0) Then
            ' The lookup fills the preallocated CalcValues array in place.
            Call CamTrackCal_GetValuesFromTableEntry(iIteration, CalcValues)

            RefreshMe_ValuesDbl(CalcValues)
        Else
            'iIteration actually is center_index constant in that situation, and we can't get this value from C++ module
            RefreshMe_Clear()
        End If
    End Sub

    Public Sub RefreshMe_EncoderValues(ByVal Focus As Integer, ByVal Zoom As Integer)
        Dim CalcValues(NUM_VALUES - 1) As Double

        Call CamTrackCal_GetValuesAtEncoderPosition(Focus, Zoom, CalcValues)

        RefreshMe_ValuesDbl(CalcValues)
    End Sub

    Public Sub RefreshMe_Current()
        Dim CalcValues(NUM_VALUES - 1) As Double

        Dim iFocus As Integer = CamTrackCal_GetFocus()
        Dim iZoom As Integer = CamTrackCal_GetZoom()

        ' If either reading is the 9999999 marker, every value is set to the marker, so
        ' RefreshMe_ValuesDbl shows dashes instead of a lookup result.
        If iFocus <> 9999999 AndAlso iZoom <> 9999999 Then
            Call CamTrackCal_GetValuesAtEncoderPosition(iFocus, iZoom, CalcValues)
        Else
            For i As Integer = 0 To NUM_VALUES - 1
                CalcValues(i) = 9999999
            Next i
        End If

        RefreshMe_ValuesDbl(CalcValues)
    End Sub

    ''' <summary>
    ''' In live and post-processing mode the grid shows the values at the current encoder
    ''' readings; in any other mode it shows dashes.
    ''' </summary>
    Public Sub RefreshMe_ProgramMode(ByVal iProgramMode As Integer)
        If iProgramMode = LIVEMODE OrElse iProgramMode = POSTPROCESSMODE Then
            RefreshMe_Current()
        Else
            RefreshMe_Clear()
        End If
    End Sub

    Private Sub RefreshMe_Clear()
        Dim vsValues(NUM_VALUES - 1) As String

        For i As Integer = 0 To NUM_VALUES - 1
            vsValues(i) = "-"
        Next

        Call RefreshMe_ValuesStr(vsValues)
    End Sub

    Private Sub RefreshMe_ValuesDbl(ByVal CalcValues() As Double)
        Dim vsValues(NUM_VALUES - 1) As String

        ' Only element 0 is checked; when it holds 9999999, all fourteen rows show dashes whatever
        ' the other elements contain.
        If CalcValues(0) = 9999999 Then
            RefreshMe_Clear()
            Exit Sub
        End If

        For i As Integer = 0 To NUM_VALUES - 1
            ' Three decimals, so 1.23456 is shown as "1.235", with the current culture's decimal
            ' separator.
            vsValues(i) = String.Format("{0:F3}", CalcValues(i))
        Next i

        Call RefreshMe_ValuesStr(vsValues)

    End Sub

    Private Sub RefreshMe_ValuesStr(ByVal Values() As String)

        ' Columns are added only while the grid has none, so later refreshes overwrite the same
        ' cells instead of adding columns.
        If DataGridViewPoints.Columns.Count = 0 Then
            'Create values columns
            DataGridViewPoints.Columns.Add("Property", "Property")
            DataGridViewPoints.Columns.Add("Value", "Value")
        End If

        'Create values rows
        If DataGridViewPoints.Rows.Count = 0 Then
            ' All fourteen rows are added in one call; later refreshes reuse them by index.
            DataGridViewPoints.Rows.Add(NUM_VALUES)
        End If

        ' Row i always shows Values(i), and its label is rewritten on each refresh.
        DataGridViewPoints.Rows(0).SetValues(New Object() {"Offset x", Values(0)})
        DataGridViewPoints.Rows(1).SetValues(New Object() {"Offset y", Values(1)})
        DataGridViewPoints.Rows(2).SetValues(New Object() {"Offset z", Values(2)})
        DataGridViewPoints.Rows(3).SetValues(New Object() {"Offset Angle x", Values(3)})
        DataGridViewPoints.Rows(4).SetValues(New Object() {"Offset Angle y", Values(4)})
        DataGridViewPoints.Rows(5).SetValues(New Object() {"Offset Angle z", Values(5)})
        DataGridViewPoints.Rows(6).SetValues(New Object() {"Video Width", Values(6)})
        DataGridViewPoints.Rows(7).SetValues(New Object() {"Video Height", Values(7)})
        DataGridViewPoints.Rows(8).SetValues(New Object() {"Optical Center X", Values(8)})
        DataGridViewPoints.Rows(9).SetValues(New Object() {"Optical Center Y", Values(9)})
        DataGridViewPoints.Rows(10).SetValues(New Object() {"Field-of-view X", Values(10)})
        DataGridViewPoints.Rows(11).SetValues(New Object() {"Field-of-view Y", Values(11)})
        DataGridViewPoints.Rows(12).SetValues(New Object() {"Pixel Aspect", Values(12)})
        DataGridViewPoints.Rows(13).SetValues(New Object() {"K1", Values(13)})
    End Sub

End Class
