''' <summary>
''' Shows the HTR skeleton export options and runs the export. Each radio-button choice is passed
''' straight to Post_SaveHtr_SetRotationOrder or Post_SaveHtr_SetBasePositionOption. The constructor
''' sets the localized captions, groups the buttons into two arrays and tags each with its index.
''' RefreshForLoadOrPop reads the stored settings back and checks the matching buttons.
''' SaveHtrAs_Click validates the program mode, marker set and skeleton data, asks for a file name,
''' calls Post_SaveHtr and closes the form, whose final position is kept in iWindowX and iWindowY.
''' </summary>
Friend Class SkeletonOptionsPopup
    Inherits SmartForm
	
	Public iWindowX As Short
	Public iWindowY As Short
	Private bShowReverseCalc As Boolean
	
	''' <summary>
	''' These values match the one-based Tag given to each angle-order button, in the same order as
	''' the AngleOrderOption array.
	''' </summary>
	Private Const ZYX_ORDER As Short = 1
	Private Const XYZ_ORDER As Short = 2
	Private Const YXZ_ORDER As Short = 3
    Private Const YZX_ORDER As Short = 4
    Private Const ZXY_ORDER As Short = 5
	Private Const XZY_ORDER As Short = 6
	
	Private AngleOrderOption() As Global.System.Windows.Forms.RadioButton
	Private BasePositionOption() As Global.System.Windows.Forms.RadioButton
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		_AngleOrderOption_1.Text = My.Resources.strZYX ' Set language for controls
		_AngleOrderOption_2.Text = My.Resources.strXYZ
		_AngleOrderOption_3.Text = My.Resources.strYXZ
		_AngleOrderOption_4.Text = My.Resources.strYZX
		_AngleOrderOption_5.Text = My.Resources.strZXY
		_AngleOrderOption_6.Text = My.Resources.strXZY
        _BasePositionOption_0.Text = My.Resources.strNoBasePosition
        _BasePositionOption_1.Text = My.Resources.strCurrentFrame
        _BasePositionOption_2.Text = My.Resources.strCalciumModelPose
		Frame2.Text = My.Resources.strEulerAngleOrder
		Frame1.Text = My.Resources.strBasePositionOptions
        cbBasePoseOnly.Text = My.Resources.strExportBasePositionOnly
		SaveHtrAs.Text = My.Resources.strExportSkeleton
        Text = My.Resources.strHTRExportOptions

        AngleOrderOption = New Global.System.Windows.Forms.RadioButton() {_AngleOrderOption_1, _AngleOrderOption_2, _AngleOrderOption_3, _AngleOrderOption_4, _AngleOrderOption_5, _AngleOrderOption_6}
		Dim optionIndex As Integer
		Dim iCount As Integer = AngleOrderOption.Length
		' Angle-order tags are one-based, so the first button gets 1 and RefreshForLoadOrPop
		' subtracts one to index the array.
		For optionIndex = 1 To iCount
			AngleOrderOption(optionIndex - 1).Tag = optionIndex
            AddHandler AngleOrderOption(optionIndex - 1).CheckedChanged, AddressOf AngleOrderOption_CheckedChanged
        Next
		
		BasePositionOption = New Global.System.Windows.Forms.RadioButton() {_BasePositionOption_0, _BasePositionOption_1, _BasePositionOption_2}
        iCount = BasePositionOption.Length
		' Base-position tags are zero-based, so a tag equals both its array index and the value
		' read back from Post_SaveHtr_GetBasePositionOption.
		For optionIndex = 1 To iCount
            BasePositionOption(optionIndex - 1).Tag = optionIndex - 1
            AddHandler BasePositionOption(optionIndex - 1).CheckedChanged, AddressOf BasePositionOption_CheckedChanged
        Next
		
	End Sub
	Private Sub AngleOrderOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' CheckedChanged fires for the button being cleared as well as the one being set, so only
		' the newly checked button sends its tag.
		If eventSender.Checked Then
			Post_SaveHtr_SetRotationOrder(eventSender.Tag)
		End If
	End Sub
	
    Private Sub BasePositionOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
            Dim ID As Short = CInt(eventSender.Tag)
            Post_SaveHtr_SetBasePositionOption(ID)
            ' Base-pose-only export needs a base position, so option 0 (no base position) disables
            ' the checkbox.
            cbBasePoseOnly.Enabled = ID <> 0
        End If
    End Sub
	
	Protected Overrides Sub RefreshForLoadOrPop()
		Dim iAngleOrder As Short
        iAngleOrder = Model_GetSkeletonAngleOrder
        ' An order of zero or less changes no button; an order of 3 checks the third button, YXZ.
        If iAngleOrder > 0 Then AngleOrderOption(iAngleOrder - 1).Checked = True
		
        Dim basePositionIndex As Integer = Post_SaveHtr_GetBasePositionOption
        ' The stored option is used as an index directly, so it must be 0, 1 or 2.
        BasePositionOption(basePositionIndex).Checked = True

    End Sub
	
	Private Sub SkeletonOptionsPopup_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		iWindowX = Me.Left
		iWindowY = Me.Top
	End Sub
	
    Private Sub SaveHtrAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveHtrAs.Click
        If g_ProgramMode = LIVEMODE Then
            MsgBox("Export only available in Post Process", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        ' A checked box that is disabled counts as false, so a check left over from an earlier
        ' option is ignored.
        Dim exportBasePositionOnly As Boolean = cbBasePoseOnly.Checked AndAlso cbBasePoseOnly.Enabled

        Dim HTRFileName As String
        Dim fileReturn As DialogResult

        Dim SaveCursor As Cursor = Cursor.Current

        Try
            Dim iMarkerSetID As Integer = Orion_GetMainMarkerSet(CAP_POST, 0)
            If iMarkerSetID < 0 Then
                MsgBox("Mo MarkerSet to export HTR for", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            ' Stop when the marker set has no skeleton data, unless only a base position is
            ' exported; the current-frame option still needs skeleton data even then.
            If Orion_Post_MarkerSetHasSkeletonData(iMarkerSetID) = 0 AndAlso (Not exportBasePositionOnly OrElse _BasePositionOption_1.Checked) Then
                MsgBox("No skeleton data to export", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            If Skeleton_IsCalcium() = 0 AndAlso _BasePositionOption_2.Checked Then
                MsgBox("Can not export Calcium Model Pose Skeleton for a non-Calcium skeleton.", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            ' If the builder returns "Take.htr", this gives "Exported_Take.htr", or
            ' "Exported_Take_BasePositionOnly.htr" in base-only mode.
            HTRFileName = BuildMainMarkerSetExportDataFileName("htr", True)
            HTRFileName = "Exported_" & HTRFileName
            If exportBasePositionOnly Then
                HTRFileName = HTRFileName.Replace(".htr", "_BasePositionOnly.htr")
            End If

            SaveFileDialog.Filter = "Skeleton (*.htr) | *.htr"
            SaveFileDialog.Title = "Save Hierarchical Translations & Rotations As"
            SaveFileDialog.DefaultExt = ".htr"
            SaveFileDialog.FileName = HTRFileName
            SaveFileDialog.OverwritePrompt = True
            SaveFileDialog.RestoreDirectory = True
            SaveFileDialog.InitialDirectory = CurDir()
            fileReturn = SaveFileDialog.ShowDialog
            ' Any result other than Cancel goes ahead with the export.
            If Not fileReturn = DialogResult.Cancel Then
                SaveFileDialog.FileName = SaveFileDialog.FileName

                Cursor.Current = Cursors.WaitCursor

                Post_SaveHtr(SaveFileDialog.FileName, exportBasePositionOnly)
                ' The form closes only after Post_SaveHtr returns; if it throws, the form stays
                ' open.
                Me.Close()
            End If
        Catch ex As Exception
            ' Exceptions are reported rather than rethrown, and the main form's cursor is reset.
            MainForm.InternalError("Exception in SkeletonOptionsPopup.SaveHtrAs_Click: " & ex.ToString)
            MainForm.Cursor = Cursors.Default
        End Try

        ' Early exits happen before the wait cursor is set, so only paths that reach here have a
        ' cursor to restore.
        Cursor.Current = SaveCursor
    End Sub

	
End Class
