''' <summary>
''' Shows a grid of current series values: one row per selected segment and one column per child
''' graph, headed by its "Y Axis Label". RefreshMe rebuilds the rows and columns from the
''' KineticsGraph_* calls and fills IDMatrix with the series id behind each value cell. UpdateData
''' then reads every cell's value through IDMatrix, so it relies on RefreshMe having run since the
''' grid layout last changed. Refreshes come from RefreshForLoadOrPop and from the grid becoming
''' visible; both first record the window border size so the form can be resized around the grid.
''' </summary>
Friend Class GraphValuesForm
    Inherits SmartForm

    ''' <summary>
    ''' IDMatrix(row, k) holds the series id shown in grid row `row` and data column k, which is
    ''' grid column k+1 because column 0 is "Name".
    ''' </summary>
    Private IDMatrix(0, 0) As Integer
    ''' <summary>
    ''' These are the outer size minus the client size (border and title bar). They are added back
    ''' when the form is fitted around the grid.
    ''' </summary>
    Private nPixelsExtraWidth, nPixelsExtraHeight As Integer


    ' Exception to calling MyBase.Refresh is that there is no columns so
    ' there no point in calling refreshme
    Protected Overrides Sub RefreshForLoadOrPop()
        ' Measure the borders before RefreshMe, because RefreshMe uses them to size the form.
        nPixelsExtraWidth = Me.Width - Me.ClientSize.Width
        nPixelsExtraHeight = Me.Height - Me.ClientSize.Height
        RefreshMe()
    End Sub


    Public Sub RefreshMe() ' RefreshMe
        Dim nColumns As Integer
        Dim sHeader As Object
        Dim kGraph, n As Integer
        Dim nColumnWidth As Integer = 80
        Dim nRowHeight As Integer = 25

        Dim vParent, vNames As System.Array
        Dim iColor As Long
        Dim j, i, k, nCols As Integer
        Dim nRows As Integer

        ' A hidden form skips the rebuild; GraphGrid_VisibleChanged refreshes it once it is shown.
        If Not (Me.Visible) Then
            Exit Sub
        End If

        Try ' RefreshGrid
            GraphGrid.Columns.Clear()
            GraphGrid.Rows.Clear()

            nColumns = GraphGrid.Columns.Add("Name", "Name")
            GraphGrid.Columns(nColumns).Width = nColumnWidth

            vParent = Nothing
            kGraph = KineticsGraph_GetCurrentGraph()
            ' The code goes one level down from the current graph, so the data columns are the
            ' children of its first child.
            n = KineticsGraph_GetChildren(kGraph, vParent)
            If Not IsNothing(vParent) Then
                n = KineticsGraph_GetChildren(vParent(0), vParent)
            End If

            If Not IsNothing(vParent) Then
                For i = LBound(vParent) To UBound(vParent)
                    ' Entries with id 0 get no column.
                    If vParent(i) <> 0 Then
                        sHeader = Nothing
                        n = KineticsGraph_GetProperty(vParent(i), "Y Axis Label", sHeader)
                        nColumns = GraphGrid.Columns.Add(sHeader, sHeader)
                        GraphGrid.Columns(nColumns).Width = nColumnWidth
                        GraphGrid.Columns(nColumns).Tag = vParent(i)
                    End If
                Next
            End If

            vNames = Nothing
            If Not IsNothing(vParent) Then
                n = KineticsGraph_GetSeriesList(vParent(0), vNames)
            End If

            If Not IsNothing(vNames) AndAlso n >= 0 Then
                nCols = UBound(vNames) + 1

                If (nCols > 0) Then
                    GraphGrid.ClearSelection()
                    For i = 0 To nCols - 1
                        ' The series index i also serves as the segment index. A row is added only
                        ' for selected segments, and its Tag keeps i so that other columns can map
                        ' back to the same series.
                        If (Segment_IsSelected(i) <> 0) Then
                            j = GraphGrid.Rows.Add()
                            GraphGrid.Rows(j).Height = nRowHeight
                            Dim vName As Object = Nothing

                            n = KineticsGraph_GetProperty(vNames(i), "Name", vName)
                            GraphGrid.Rows(j).Cells(0).Value = vName
                            GraphGrid.Rows(j).Tag = i

                            ' A colour is applied only when the property call returns 0. Long2RGB
                            ' takes the low byte as red, so &HFF gives pure red.
                            n = KineticsGraph_GetProperty(vNames(i), "Color", iColor)
                            If (n = 0) Then
                                Dim arrRGB(2) As Byte
                                Long2RGB(iColor, arrRGB)
                                GraphGrid.Rows(j).Cells(0).Style.ForeColor = Color.FromArgb(arrRGB(0), arrRGB(1), arrRGB(2))
                            End If
                        End If
                    Next i
                End If
            End If
            GraphGrid.ClearSelection()

            nRows = GraphGrid.RowCount
            nCols = GraphGrid.ColumnCount - 1

            ' For example, 3 selected rows and 2 data columns give IDMatrix(2, 1).
            ReDim IDMatrix(nRows - 1, nCols - 1)
            For k = 0 To nCols - 1
                ' Each column's graph id is in its Tag. Its series list is read again, and the
                ' entry at the row's saved index i becomes that cell's series id.
                n = KineticsGraph_GetSeriesList(GraphGrid.Columns(k + 1).Tag, vNames)
                For j = 0 To nRows - 1
                    IDMatrix(j, k) = vNames(GraphGrid.Rows(j).Tag)
                Next
            Next

            ' With 3 columns of 80 px, the grid is 241 px wide; the form then grows by the grid's
            ' position plus the stored borders.
            GraphGrid.Width = GraphGrid.ColumnCount * nColumnWidth + 1
            GraphGrid.Height = GraphGrid.RowCount * nRowHeight + GraphGrid.ColumnHeadersHeight + 1

            Me.Width = GraphGrid.Right + 1 + nPixelsExtraWidth
            Me.Height = GraphGrid.Bottom + 1 + nPixelsExtraHeight

            Dim sName As String = Nothing
            n = KineticsGraph_GetProperty(kGraph, "Name", sName)
            If (n = 0) Then
                Me.Text = sName
            End If

            UpdateData()
        Catch ex As Exception
            MessageBox.Show("RefreshGrid exception = " & ex.ToString)
        End Try ' RefreshGrid
    End Sub ' Refresh

    Public Sub UpdateData()
        Dim nColIndex, nRowIndex As Integer
        Dim dValue As Double
        Try
            ' Count - 2 covers only the data columns, and the cell index is shifted by 1 past
            ' "Name".
            For nColIndex = 0 To GraphGrid.Columns.Count - 2
                With GraphGrid
                    For nRowIndex = 0 To .Rows.Count - 1
                        dValue = KineticsGraph_GetSeriesValue(IDMatrix(nRowIndex, nColIndex))
                        ' The value 9999999 is shown as "-" instead of a number.
                        If dValue = 9999999 Then
                            .Rows(nRowIndex).Cells(nColIndex + 1).Value = "-"
                        Else
                            ' For example, 3.14159 is shown as "3.14".
                            .Rows(nRowIndex).Cells(nColIndex + 1).Value = Format(dValue, "##0.00")
                        End If
                    Next
                End With
            Next ' nColIndex
        Catch ex As Exception
            MsgBox("GraphValuesForm.UpdateData exception: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub ' UpdateData

    ''' <summary>
    ''' The bytes run low to high, so &amp;H336699 gives arrRGB = (&amp;H99, &amp;H66, &amp;H33).
    ''' Any exception is swallowed and leaves the array partly filled.
    ''' </summary>
    Private Sub Long2RGB(ByVal lColor As Long, ByRef arrRGB() As Byte)
        Try
            arrRGB(0) = lColor And &HFF&
            lColor = lColor >> 8
            arrRGB(1) = lColor And &HFF&
            lColor = lColor >> 8
            arrRGB(2) = lColor And &HFF&
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the inverse of Long2RGB: byte 2 goes highest and byte 0 lowest, so (&amp;H99,
    ''' &amp;H66, &amp;H33) gives &amp;H336699.
    ''' </summary>
    Private Function RGB2Long(ByVal arrRGB() As Byte) As Long
        Dim lRetVal As Long
        Try
            lRetVal = arrRGB(2)
            lRetVal = lRetVal << 8
            lRetVal = lRetVal Or arrRGB(1)
            lRetVal = lRetVal << 8
            lRetVal = lRetVal Or arrRGB(0)
        Catch ex As Exception
        End Try
        RGB2Long = lRetVal
    End Function

    Private Sub GraphGrid_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GraphGrid.VisibleChanged
        If Me.Visible Then
            ' The borders are measured again before the refresh, as in RefreshForLoadOrPop.
            nPixelsExtraWidth = Me.Width - Me.ClientSize.Width
            nPixelsExtraHeight = Me.Height - Me.ClientSize.Height
            RefreshMe()
        End If
    End Sub
End Class
