' Shows a live table of force-plate readings, one row per plate with three force components, a
' position and a moment, in the units the user picks, and lets the user zero the plates. RefreshMe
' sizes the grid from the plate count, sets the unit labels and the autozero controls, then calls
' UpdateData. UpdateData fetches seven values per plate and fills the cells. The combo and zero
' handlers change the plate state first, then call RefreshMe and request 3D redraws. The manual
' zero time is saved and restored with the form's config.
Imports System.Text
Imports coRTexConfig

Friend Class ForcesForm
    Inherits SmartForm

    Const NEWTONS As Short = 0
    Const KILOS As Short = 1
    Const LBS As Short = 2
    ''' <summary>
    ''' Window frame sizes, taken at load, so the form height can later be fitted exactly to the
    ''' grid.
    ''' </summary>
    Dim m_iExtraHeight As Integer
    Dim m_iExtraWidth As Integer
    Dim m_iUnits As Integer
    Dim m_nPlates As Integer
    ''' <summary>
    ''' Holds seven values per plate; UpdateData resizes it before every fetch.
    ''' </summary>
    Dim m_Forces(7 - 1) As Single

    Private Sub ForcesForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try

            ' Measured before any resize, because RefreshMe adds these margins back when it sets
            ' Me.Height.
            m_iExtraHeight = Me.Height - Me.ClientRectangle.Height
            m_iExtraWidth = Me.Width - Me.ClientRectangle.Width

            Dim i As Integer
            ' The grid needs at least nine columns: 0 is the plate number, 1 the Zero button, and
            ' 2 to 8 the values.
            For i = 0 To 8
                ForcesGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next i

            RefreshMe()

        Catch ex As Exception
            MsgBox("ForcesForm_Load exception: " & ex.Message)
        End Try
    End Sub

    Public Sub RefreshMe()

        Dim strUnits As String
        Dim reason As Integer
        Dim i As Short
        Dim strBuf As New StringBuilder(256)

        Try

            m_nPlates = Context_GetNumberOfForcePlates()
            ForcesGrid.RowCount = m_nPlates

            For i = 0 To m_nPlates - 1
                ForcesGrid.Rows(i).Cells.Item(0).Value = CStr(i + 1)
                ForcesGrid.Rows(i).Cells.Item(1).Value = "Zero" 'This button's caption
            Next i

            Dim rowHeight As Integer = ForcesGrid.Font.Height
            Dim gridHeight As Integer = rowHeight + 10
            gridHeight = ForcesGrid.ColumnHeadersHeight
            ' For example, a 23-pixel header and two 22-pixel rows give a grid 67 pixels high;
            ' with no plates only the header remains.
            If m_nPlates > 0 Then gridHeight += m_nPlates * ForcesGrid.Rows(0).Height
            ForcesGrid.Height = gridHeight
            Me.Height = ForcesGrid.Top + ForcesGrid.Height + m_iExtraHeight

            ' Assigning the index fires UnitsCombo_SelectedIndexChanged only when the value
            ' changes, so the re-entry into RefreshMe stops once the combo and m_iUnits agree.
            UnitsCombo.SelectedIndex = m_iUnits
            If m_iUnits = NEWTONS Then
                ForceUnitsTxt.Text = "Newtons"
            ElseIf m_iUnits = KILOS Then
                ForceUnitsTxt.Text = "Kg"
            ElseIf m_iUnits = LBS Then
                ForceUnitsTxt.Text = "Lbs"
            End If

            'Get the position units
            reason = Calibration_GetUnits(strBuf)
            strUnits = Sz2Str(strBuf.ToString)

            PositionUnitsTxt.Text = strUnits
            MomentUnitsTxt.Text = ForceUnitsTxt.Text & "-" & strUnits

            'Set initial state based on trial data
            ZeroForcesCombo.SelectedIndex = ForcePlates_GetAutozero()
            ZeroBtn.Enabled = ZeroForcesCombo.SelectedIndex >= 2 '(0=OFF, 1=ON, 2=MANUAL, 3-4=SECONDS) we want to enable in all but OFF & ON (pre-V9 legacy options)
            ' The zero-time panel shows only for the timed options, index 3 and up.
            pnlZeroTime.Visible = (ZeroForcesCombo.SelectedIndex >= 3)

            UpdateData()

        Catch ex As Exception
            MsgBox("ForcesForm.RefreshMe exception: " & ex.Message)
        End Try

    End Sub


    Public Sub UpdateData()

        Try

            ' Seven slots per plate; two plates need indices 0 to 13.
            ReDim m_Forces(7 * m_nPlates - 1)
            Dim i, j As Integer
            Dim scaleFactor As Single = 1.0
            If (m_iUnits = NEWTONS) Then
                scaleFactor = 1.0
            ElseIf (m_iUnits = KILOS) Then
                ' Kilograms-force per newton, so 686.47 N is shown as 70.00 Kg.
                scaleFactor = 0.10197162F
            ElseIf (m_iUnits = LBS) Then
                ' Pounds-force per newton, so 100 N is shown as 22.48 Lbs.
                scaleFactor = 0.22480895F
            End If

            'Get the new data and write it to the grid
            Dim startIndex As Integer
            ' A zero result means no forces are available, and every plate row is blanked.
            Dim hResult As Int32 = Context_GetForces(m_Forces)
            For i = 0 To m_nPlates - 1
                If (hResult = 0) Then
                    'no forces available, clear the cells
                    For j = 2 To 8
                        ForcesGrid.Rows(i).Cells.Item(j).Value = ""
                    Next j
                Else
                    ' Plate i's values start at 7*i, so the second plate (i = 1) reads slots 7 to
                    ' 13.
                    startIndex = 7 * i
                    With ForcesGrid.Rows(i)
                        .Cells(2).Value = Format(scaleFactor * m_Forces(startIndex + 0), "##0.00") 'FX
                        .Cells(3).Value = Format(scaleFactor * m_Forces(startIndex + 1), "##0.00") 'FY
                        .Cells(4).Value = Format(scaleFactor * m_Forces(startIndex + 2), "##0.00") 'FZ
                        ' Positions are left unscaled because they are in the calibration units
                        ' shown in PositionUnitsTxt.
                        .Cells(5).Value = Format(m_Forces(startIndex + 3), "##0.00") 'X
                        .Cells(6).Value = Format(m_Forces(startIndex + 4), "##0.00") 'Y
                        .Cells(7).Value = Format(m_Forces(startIndex + 5), "##0.00") 'Z
                        .Cells(8).Value = Format(scaleFactor * m_Forces(startIndex + 6), "##0.00") 'MZ
                    End With
                End If
            Next
        Catch ex As Exception
            MsgBox("ForcesForm.UpdateData exception: " & ex.Message)
        End Try

    End Sub

    Private Sub MomentUnitsTxt_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MomentUnitsTxt.MouseDown
        Dim iButton As Short = CShort(eventArgs.Button \ &H100000)
        Dim iShift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim x As Single = eventArgs.X
        Dim y As Single = eventArgs.Y
    End Sub

    Private Sub UnitsCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitsCombo.SelectedIndexChanged
        ' The combo order must match the NEWTONS, KILOS and LBS constants, because the index is
        ' compared to them directly.
        m_iUnits = UnitsCombo.SelectedIndex
        RefreshMe()
    End Sub

    Private Sub ZeroForcesCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeroForcesCombo.SelectedIndexChanged

        ' The mode is stored before the refresh, so RefreshMe reads back the same value and sets
        ' the combo without re-entering this handler.
        ForcePlates_SetAutozero(ZeroForcesCombo.SelectedIndex)
        RefreshMe()
        MainDisplay_RequestRedrawType(TYPE_3D)
        MainDisplay_RequestRedrawType(8) 'need to redraw fixed (in 3D view)

    End Sub

    Private Sub ForcesGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ForcesGrid.CellContentClick

        ' Only column 1 holds the Zero button, and header clicks arrive with RowIndex -1.
        If e.ColumnIndex <> 1 OrElse e.RowIndex < 0 Then Return
        If (ForcePlates_GetAutozero() = 2) Then 'Only applicable if GetAutoZero is MANUAL
            ' The row index is the zero-based plate index, since row i is labelled i + 1.
            ForcePlates_StoreForcePlateOffsets(e.RowIndex)
            RefreshMe()
            MainDisplay_RequestRedrawType(TYPE_3D)
            MainDisplay_RequestRedrawType(8) 'need to redraw fixed (in 3D view)
        End If
    End Sub

    Private Sub ZeroBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeroBtn.Click

        If (ForcePlates_GetAutozero() = 2) Then 'Only applicable if GetAutoZero is MANUAL
            ' -1 zeroes all plates at once.
            ForcePlates_StoreForcePlateOffsets(-1) 'All Force Plates
        ElseIf (ForcePlates_GetAutozero() > 2) Then 'Applies to Frames option (GetAutoZero > 2)
            ' Timed modes average over the number of seconds entered in txtZeroTime.
            ForcePlates_AutozeroMultipleFrames(CSng(txtZeroTime.Value))
        End If
        RefreshMe()
        MainDisplay_RequestRedrawType(TYPE_3D)
        MainDisplay_RequestRedrawType(8) 'need to redraw fixed (in 3D view)
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        writer.WriteValue("AutoZeroTime", txtZeroTime.Value)
    End Sub

    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' 1.0 is used when the config has no AutoZeroTime entry.
        txtZeroTime.Value = reader.ReadValue("AutoZeroTime", 1.0)
    End Sub
End Class
