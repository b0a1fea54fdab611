' Lets the user view and edit a kinetic mass model: one grid row per segment (name plus seven
' values) and the subject's weight, height, name, sex and model type. RefreshMe reads everything
' from the Kinetics_ and MarkerSet_ functions into the controls. Each edit handler writes one
' change back through a setter and then calls RefreshMe, so the form always shows the stored state
' rather than what was typed. m_bRefreshing is raised during RefreshMe so that change events fired
' by its own control updates return at once instead of writing back or recursing. The
' metric/non-metric display choice is saved and restored with the form's configuration and applied
' on every refresh.
Option Compare Text
Option Strict On
Option Explicit On

Friend Class MassModelEditor
    Inherits SmartForm

    ''' <summary>
    ''' Scratch segment used only by RenormalizeMasses for its read, modify and write round trip on
    ''' each row.
    ''' </summary>
    Private m_KineticSegment As DataTypes.structKineticSegment
    Private MyResult As System.Windows.Forms.DialogResult 'Result from ShowDialog
    ''' <summary>
    ''' Model type last read in RefreshMe; only MODELTYPE_CUSTOM leaves the grid editable, while the
    ''' two named models show it read-only.
    ''' </summary>
    Private m_iModelType As Integer
    ''' <summary>
    ''' True only while RefreshMe is writing controls; every change handler checks it first, so
    ''' programmatic updates are never mistaken for user edits.
    ''' </summary>
    Private m_bRefreshing As Boolean
    Private Const MODELTYPE_CUSTOM As Integer = 0
    Private Const MODELTYPE_ORTHOTRAK As Integer = 1
    Private Const MODELTYPE_ZATSIORSKY As Integer = 2


    ''' <summary>
    ''' Indices into a segment's Values array. Values(k) is shown in grid column k+1, because column
    ''' 0 holds the segment name.
    ''' </summary>
    Private Const MASS As Integer = 0
    Private Const COM_X As Integer = 1
    Private Const COM_Y As Integer = 2
    Private Const COM_Z As Integer = 3
    Private Const MOI_X As Integer = 4
    Private Const MOI_Y As Integer = 5
    Private Const MOI_Z As Integer = 6

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Reloads the form whenever the main marker set changes, because weight, height, name and
        ' segments all come from it.
        coRTex.Events.MainMarkerSetChangedSubscribe(New coRTex.Events.OnMainMarkerSetChangedEventHandler(AddressOf MainMarkerSetChanged_Handler))
    End Sub

    Private Sub MainMarkerSetChanged_Handler()
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Runs the kinetics calculation with a wait cursor, then flags the displayed data as invalid
    ''' before asking the main form to redraw the kinetics graphs.
    ''' </summary>
    Private Sub CalcKineticsButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonCalculateKinetics.Click
        SetStatusBarText("Calculate Kinetics", True)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Kinetics_Calculate(1)
        bDisplayedDataInvalid = True
        MainForm.RedrawGraphics(TYPE_KINETICS_GRAPHS, 0)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        Me.RefreshMe()
    End Sub

    Public Sub RefreshMe()

        Dim buffer As System.Text.StringBuilder
        Dim sex As Integer
        buffer = New System.Text.StringBuilder(1024)

        ' Must be set before any control is touched, since setting Checked or Text below raises
        ' the change handlers.
        m_bRefreshing = True 'to avoid bumping back into this form from within events 
        m_iModelType = Kinetics_GetMassModelType

        ' A type value other than 0, 1 or 2 matches no branch and leaves the radio buttons and
        ' grid read-only state as they were.
        If m_iModelType = MODELTYPE_ORTHOTRAK Then
            RadioButtonOrthoTrak.Checked = True
            MassModelGrid.ReadOnly = True
        ElseIf m_iModelType = MODELTYPE_ZATSIORSKY Then
            RadioButtonZatsiorsky.Checked = True
            MassModelGrid.ReadOnly = True
        ElseIf m_iModelType = MODELTYPE_CUSTOM Then
            RadioButtonCustom.Checked = True
            MassModelGrid.ReadOnly = False
        End If

        If MetricViewPrefs.GetViewingUnitsMetric() Then
            Me.LabelWt.Text = "Kg"
            Me.LabelHt.Text = "cm"
        Else
            Me.LabelWt.Text = "Lb"
            Me.LabelHt.Text = "in"
        End If

        Me.MetricToolStripMenuItem.Checked = MetricViewPrefs.GetViewingUnitsMetric()
        Me.NonToolStripMenuItem.Checked = Not MetricViewPrefs.GetViewingUnitsMetric()

        ' Stored values are converted to the current display units and shown with 2 decimals; the
        ' Change handlers convert back the same way.
        MyTextEditWeight.Text = MetricViewPrefs.ConvertDoubleToDisplayText(MarkerSet_GetPersonWeight, MetricViewPrefs.CONVERT_WEIGHT, 2)
        MyTextEditHeight.Text = MetricViewPrefs.ConvertDoubleToDisplayText(MarkerSet_GetPersonHeight, MetricViewPrefs.CONVERT_HEIGHT, 2)

        MarkerSet_GetPersonName(buffer)
        MyTextEdit1.Text = buffer.ToString()


        ' Both buttons are cleared first, so a stored sex other than 1 or 2 shows neither as
        ' checked.
        RadioButtonMale.Checked = False
        RadioButtonFemale.Checked = False
        sex = Kinetics_GetSex()
        If sex = 1 Then
            RadioButtonMale.Checked = True
        ElseIf sex = 2 Then
            RadioButtonFemale.Checked = True
        End If

        RefreshGrid()
        UpdateSumLabel()

        m_bRefreshing = False
    End Sub

    ''' <summary>
    ''' Divides each stored segment mass by the sum of the grid's mass column so the masses add to
    ''' 1. Example: grid masses 0.1, 0.1 and 0.2 give a total of 0.4, and the stored masses become
    ''' 0.25, 0.25 and 0.5. The divisor comes from the grid cells and each dividend from
    ''' Kinetics_GetSegment, so the grid must match the stored model, which RefreshGrid and
    ''' CellEndEdit maintain.
    ''' </summary>
    Private Sub RenormalizeMasses()
        'To normalize masses to a total of 1.00
        Try
            Dim rowcount As Integer
            Dim nTotalMass As Double
            Dim dSegMass As Double
            Dim i As Integer
            nTotalMass = 0.0#
            rowcount = 0

            With MassModelGrid.Rows
                For rowcount = 0 To MassModelGrid.RowCount - 1
                    dSegMass = CType(.Item(rowcount).Cells.Item(1).Value, Double)
                    nTotalMass = nTotalMass + dSegMass
                Next

                ' A zero total, which includes an empty grid, returns without changes instead of
                ' dividing by zero.
                If nTotalMass = 0.0# Then
                    Exit Sub
                End If

                For rowcount = 0 To MassModelGrid.RowCount - 1
                    Kinetics_GetSegment(rowcount, m_KineticSegment)
                    m_KineticSegment.Values(0) = m_KineticSegment.Values(0) / nTotalMass
                    i = Kinetics_SetSegment(rowcount, m_KineticSegment)
                    ' Writes the normalized value back to the cell so that the grid and the sum
                    ' label agree with the stored model.
                    .Item(rowcount).Cells.Item(1).Value = CType(m_KineticSegment.Values(0), String)
                Next

            End With
            UpdateSumLabel()
        Catch ex As Exception
            MessageBox.Show("RenormalizeMasses exception = " & ex.ToString)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Adds up the mass column of every row and shows the total.
    ''' </summary>
    Private Sub UpdateSumLabel()
        'Show total mass of segments
        Try
            Dim dSum As Double
            Dim dSegMass As Double
            Dim rowcount As Integer
            dSum = 0.0#

            With MassModelGrid.Rows
                For rowcount = 0 To MassModelGrid.RowCount - 1
                    If .Item(rowcount).Cells.Item(1).ToString = "" Then
                        dSegMass = 0
                    Else
                        dSegMass = CType(.Item(rowcount).Cells.Item(1).Value, Double)
                    End If

                    dSum = dSum + dSegMass
                Next
            End With
            ' Rounding to 10 places hides floating-point residue, so 0.1 + 0.2 shows as 0.3 rather
            ' than 0.30000000000000004.
            Me.LabelSegmentSum.Text = ("Segment Sum: " & CType(System.Math.Round(dSum, 10), String))
        Catch ex As Exception
            MessageBox.Show("UpdateSumLabel exception = " & ex.ToString)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Fills one grid row: the segment's character-array name goes into column 0, and Values(0) to
    ''' Values(6) go into columns 1 to 7 as strings.
    ''' </summary>
    Private Sub UpdateRowDisplay(ByRef iSegment As Integer, ByRef objSegment As DataTypes.structKineticSegment)
        Dim i As Integer
        Dim buffer As String
        Try
            With MassModelGrid.Rows.Item(iSegment).Cells
                .Item(0).Value = Sz2Str(New String(objSegment.name))

                For i = 0 To 6
                    .Item(i + 1).Value = CType(objSegment.Values(i), String)
                Next
            End With
        Catch ex As Exception
            MessageBox.Show("UpdateRowDisplay exception = " & ex.ToString)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sizes the grid to the model's segment count and fills every row from the stored segments, so
    ''' rows left over from a larger model are dropped.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim rowCount As Integer
        Dim iSeg As Integer
        Dim objSeg As New DataTypes.structKineticSegment
        Try
            rowCount = Kinetics_GetNumberOfSegments()
            MassModelGrid.RowCount = rowCount
            Me.MassModelGrid.ClearSelection()

            For iSeg = 0 To rowCount - 1
                Kinetics_GetSegment(iSeg, objSeg)
                UpdateRowDisplay(iSeg, objSeg)
            Next
        Catch ex As Exception
            MessageBox.Show("RefreshGrid exception = " + ex.ToString)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' The stored flag records non-metric, so it is negated here; a missing key reads as False and
    ''' gives metric units.
    ''' </summary>
    Protected Overrides Sub ReadExtras(ByVal reader As coRTex.ConfigFileReader)
        Call MetricViewPrefs.SetViewingUnitsMetric(Not reader.ReadValue("bMassModelEditNonMetric", False))
    End Sub
    Protected Overrides Sub WriteExtras(ByVal writer As coRTex.ConfigFileWriter)
        Dim flag As Boolean = Not MetricViewPrefs.GetViewingUnitsMetric()
        writer.WriteValue("bMassModelEditNonMetric", flag)
    End Sub

    Private Sub NormalizeButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonNormalize.Click
        RenormalizeMasses()
    End Sub

    ''' <summary>
    ''' Non-numeric text shows a message and leaves the stored weight unchanged. RefreshMe then runs
    ''' in either case and rewrites the box from the stored value. An exception returns before that
    ''' refresh.
    ''' </summary>
    Private Sub MyTextEditWeight_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyTextEditWeight.Change

        If m_bRefreshing Then Exit Sub

        Try
            If Not IsNumeric(MyTextEditWeight.Text) Then
                MsgBox("Please enter a numeric value.")
            Else
                Call MarkerSet_SetPersonWeight(MetricViewPrefs.ConvertDisplayTextToDouble(MyTextEditWeight.Text, MetricViewPrefs.CONVERT_WEIGHT, 2))
            End If
        Catch ex As Exception
            MessageBox.Show("MyTextEditWeight_Change exception = " & ex.ToString)
            Exit Sub
        End Try

        Call RefreshMe()
    End Sub

    ''' <summary>
    ''' Works like the weight handler, using the height conversion.
    ''' </summary>
    Private Sub MyTextEditHeight_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyTextEditHeight.Change

        If m_bRefreshing Then Exit Sub
        Try

            If Not IsNumeric(MyTextEditHeight.Text) Then
                MsgBox("Please enter a numeric value.")
            Else
                Call MarkerSet_SetPersonHeight(MetricViewPrefs.ConvertDisplayTextToDouble(MyTextEditHeight.Text, MetricViewPrefs.CONVERT_HEIGHT, 2))
            End If
        Catch ex As Exception
            MessageBox.Show("MyTextEditHeight_Change exception = " + ex.ToString)
            Exit Sub
        End Try

        Call RefreshMe()

    End Sub

    ''' <summary>
    ''' Column 0 is the name and is not editable here; column c writes Values(c-1). For example, an
    ''' edit in column 4 sets Values(3), the COM_Z entry.
    ''' </summary>
    Private Sub MassModelGrid_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MassModelGrid.CellEndEdit
        Dim rowNumber As Integer
        Dim columnNumber As Integer
        Dim v As Double
        Dim objSegment As New DataTypes.structKineticSegment
        Dim iRet As Integer

        'User has entered something into the cell, make appropriate change to the mass model

        columnNumber = MassModelGrid.CurrentCell.ColumnIndex
        If columnNumber = 0 Then
            Exit Sub
        End If

        rowNumber = MassModelGrid.CurrentCell.RowIndex

        ' The segment is read before the cell is parsed so that its old value can be put back if
        ' the entry is not a number.
        iRet = Kinetics_GetSegment(rowNumber, objSegment)

        Try
            v = CType(MassModelGrid.CurrentCell.Value, Double)
        Catch ex As Exception
            'The user has entered something that isn't a number
            MassModelGrid.CurrentCell.Value = CType(objSegment.Values(columnNumber - 1), String)
            Exit Sub
        End Try

        objSegment.Values(columnNumber - 1) = v
        iRet = Kinetics_SetSegment(rowNumber, objSegment)

        SetStatusBarText("EndEdit " & CType(rowNumber, String) & "," & CType(columnNumber, String) & "," & CType(v, String), True)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button losing its check as well as on the one gaining it; only
    ''' the newly checked button sets the model type.
    ''' </summary>
    Private Sub RadioButtonZatsiorsky_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonZatsiorsky.CheckedChanged
        If m_bRefreshing Then Exit Sub
        If Not Me.RadioButtonZatsiorsky.Checked Then Exit Sub
        Kinetics_SetMassModelType(MODELTYPE_ZATSIORSKY)
        Call RefreshMe()
    End Sub

    Private Sub RadioButtonCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCustom.CheckedChanged
        If m_bRefreshing Then Exit Sub
        If Not Me.RadioButtonCustom.Checked Then Exit Sub
        Kinetics_SetMassModelType(MODELTYPE_CUSTOM)
        Call RefreshMe()
    End Sub

    ''' <summary>
    ''' Sex codes 1 (male) and 2 (female) match the ones RefreshMe reads back.
    ''' </summary>
    Private Sub RadioButtonMale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonMale.CheckedChanged
        If m_bRefreshing Then Exit Sub
        If Not Me.RadioButtonMale.Checked Then Exit Sub
        Kinetics_SetSex(1)
        Me.RefreshMe()
    End Sub

    Private Sub RadioButtonFemale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonFemale.CheckedChanged
        If m_bRefreshing Then Exit Sub
        If Not Me.RadioButtonFemale.Checked Then Exit Sub
        Kinetics_SetSex(2)
        Me.RefreshMe()
    End Sub

    Private Sub MyTextEdit1_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextEdit1.Change
        If m_bRefreshing Then Exit Sub
        ' An empty box is not written, so clearing the text leaves the stored name as it was.
        If MyTextEdit1.Text <> "" Then
            Call MarkerSet_SetPersonName(Me.MyTextEdit1.Text)
        End If

    End Sub

    ''' <summary>
    ''' Cancel returns without saving; any nonzero result from Kinetics_SaveModelDefinition is
    ''' reported as an error.
    ''' </summary>
    Private Sub ButtonSaveModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveModel.Click
        Try
            SaveFileDialog1.Title = "Select Mass Model File"
            SaveFileDialog1.Filter = "Mass Model Files (.txt)|*.txt"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.DefaultExt = ".txt"
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.InitialDirectory = g_UserFilesDir + "\MassModels"
            SaveFileDialog1.FileName = ""
            MyResult = SaveFileDialog1.ShowDialog()

            If MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim iRet As Integer = Kinetics_SaveModelDefinition((SaveFileDialog1.FileName))
            If iRet <> 0 Then
                MsgBox("Error saving file.")
            End If
        Catch ex As Exception
            MessageBox.Show("SaveModel_Click exception = " & ex.ToString)
            Exit Sub
        End Try

    End Sub

    Private Sub ButtonLoadModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadModel.Click
        Try
            OpenFileDialog1.Title = "Select Mass Model File"
            OpenFileDialog1.Filter = "Mass Model Files|*.txt"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ".txt"
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.InitialDirectory = g_UserFilesDir + "\MassModels"
            OpenFileDialog1.FileName = ""
            MyResult = OpenFileDialog1.ShowDialog()
            If MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim iRet As Integer = Kinetics_LoadModelDefinition((OpenFileDialog1.FileName))

            ' Only a negative result counts as a failure here. RefreshMe still runs after any load
            ' that was not cancelled, but an exception returns before it.
            If iRet < 0 Then
                MsgBox("Error loading file.")
            End If
        Catch ex As Exception
            MessageBox.Show("ButtonLoadModel_Click exception = " & ex.ToString)
            Exit Sub
        End Try
        Call RefreshMe()

    End Sub

    ''' <summary>
    ''' Changing units only needs a refresh, which relabels the unit fields and reconverts the
    ''' displayed weight and height.
    ''' </summary>
    Private Sub MetricToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetricToolStripMenuItem.Click
        MetricViewPrefs.SetViewingUnitsMetric(True)
        Call RefreshMe()
    End Sub

    Private Sub NonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonToolStripMenuItem.Click
        MetricViewPrefs.SetViewingUnitsMetric(False)
        Call RefreshMe()
    End Sub

    ''' <summary>
    ''' The model is cleared only after the user confirms with OK.
    ''' </summary>
    Private Sub ButtonClearModel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClearModel.Click
        If MsgBox("This will clear your Mass Model", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Kinetics_ClearModelDefinition()
            Call RefreshMe()
        End If

    End Sub

    Private Sub MassModelEditor_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Only when a main marker set exists (the call does not return -1) but has no model is
            ' the user offered a new one; Chr(13) splits the prompt into two lines.
            If Orion_GetMainMarkerSet(CONTEXT_THIS, 0) <> -1 Then
                If Kinetics_HaveModel() = 0 Then ' (but we have a markerset)
                    If MsgBox("Your MarkerSet doesn't have a mass model." & Chr(13) & "Create one now?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        Call Kinetics_CreateModelDefinition()
                        Call RefreshMe()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub MassModelEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the license check returns a negative value, the title is changed and each top-level
        ' control is disabled, which in Windows Forms also disables the controls inside them.
        If IsLicensed("KinTools RT") < 0 Then
            Me.Text = "Mass Model Editor (Unlicensed)"
            For Each ctrl As System.Windows.Forms.Control In Me.Controls
                ctrl.Enabled = False
            Next
        End If
    End Sub

End Class
