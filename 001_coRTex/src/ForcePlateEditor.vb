' Provides a dialog for editing one force plate's configuration. SetPlate takes a plate record and
' its index, rebuilds the type list and fills every control from the record while the resetting
' flag is set, then stores the index and the caller's edit state. After that, every control change
' goes through RaiseEdited, which copies all controls back into the held record with UIToPlate and
' raises Edited so the owner can read GetPlate. EditsApplied clears the edited flag.
' ReinitializeForType shows, hides and resizes panels for the chosen plate type. The tracking and
' async device lists are queried again from the host each time the form is reset.
Imports CortexTypes
Imports System.Runtime.Serialization.Formatters
Imports System.Text
Imports System.ComponentModel

Class ForcePlateEditor
    Inherits SmartForm

    ''' <summary>
    ''' Raised after a user change, once the controls have been copied into m_Plate; suppressed
    ''' while ResetForm is filling the controls.
    ''' </summary>
    Public Event Edited As MethodInvoker
    ''' <summary>
    ''' Working copy of the plate: ResetForm reads from it and UIToPlate overwrites it wholesale
    ''' from the controls.
    ''' </summary>
    Dim m_Plate As DataTypes.sForcePlate
    ''' <summary>
    ''' Passed to ForcePlates_ReadOriginFromDevice; SetPlate assigns it only after the form has been
    ''' refilled.
    ''' </summary>
    Dim m_iPlate As Integer  '-1 if haven't been set properly
    ''' <summary>
    ''' Set by any user edit and cleared by EditsApplied; the read-from-device button refuses to run
    ''' while it is True.
    ''' </summary>
    Dim m_bIsEdited As Boolean = False

    ''' <summary>
    ''' True while ResetForm writes into controls, so their change events neither flag an edit nor
    ''' read half-filled controls back into m_Plate.
    ''' </summary>
    Dim m_bResetting As Boolean = False

    'List here the order in which we want to display the plate types in the editor dialog
    Private typeListOrdering() As DataTypes.DLLForcePlateType =
        {DataTypes.DLLForcePlateType.Kistler,
        DataTypes.DLLForcePlateType.AMTI,
        DataTypes.DLLForcePlateType.AMTIAccuGait,
        DataTypes.DLLForcePlateType.AMTIAccuGait_232,
        DataTypes.DLLForcePlateType.Bertec,
        DataTypes.DLLForcePlateType.DalriZo,
        DataTypes.DLLForcePlateType.KyowaDengyo,
        DataTypes.DLLForcePlateType.Motek_VGait,
        DataTypes.DLLForcePlateType.Treadmetrix,
        DataTypes.DLLForcePlateType.AsyncDigital,
        DataTypes.DLLForcePlateType.IPECS}

    ''' <summary>
    ''' Starts with a fresh plate record and index -1 until SetPlate supplies real ones.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        m_Plate = New DataTypes.sForcePlate
        m_iPlate = -1

        Me.HandleClosing = True
    End Sub

    ''' <summary>
    ''' The type list must be filled before ResetForm selects the plate's type in it. The edited
    ''' flag is assigned last, so the caller's bHasEdits is the final state.
    ''' </summary>
    Public Sub SetPlate(ByVal iPlate As Integer, ByVal Plate As DataTypes.sForcePlate, ByVal bHasEdits As Boolean)
        m_Plate = Plate
        SetupFPTypeLists()
        ResetForm()
        m_iPlate = iPlate
        m_bIsEdited = bHasEdits
    End Sub

    ''' <summary>
    ''' Returns the record as last copied from the controls by UIToPlate, or as given to SetPlate if
    ''' nothing has been edited since.
    ''' </summary>
    Public Function GetPlate() As DataTypes.sForcePlate
        Return m_Plate
    End Function

    Public Function GetPlateIndex() As Integer
        Return m_iPlate
    End Function

    ''' <summary>
    ''' Every control handler funnels here. The whole plate is rebuilt from the controls on each
    ''' change, not just the field that changed.
    ''' </summary>
    Private Sub RaiseEdited()
        If Not (m_bResetting) Then
            m_bIsEdited = True
            UIToPlate()
            RaiseEvent Edited()
        End If
    End Sub

    ''' <summary>
    ''' Called by the owner once it has taken the edits, which re-enables btnReadFromDevice_Click.
    ''' </summary>
    Public Sub EditsApplied()
        m_bIsEdited = False
    End Sub

    ''' <summary>
    ''' Fills the object combo with marker set names and the segment combo with the segment names
    ''' that ModelControl reports while the chosen object is the main marker set. The previous main
    ''' set is restored afterwards. Out-of-range indices become -1: with 3 marker sets, an
    ''' iSelectedObject of 5 selects nothing.
    ''' </summary>
    Private Sub RepopulateTrackingLists(ByVal iSelectedObject As Integer, ByVal iSelectedSegment As Integer)
        Dim iNumObjects As Integer = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)

        ' Clamped so the SelectedIndex assignment below clears the selection instead of using an
        ' index past the list.
        If (iSelectedObject >= iNumObjects) Then iSelectedObject = -1

        m_TrackingObjectInput.Items.Clear()
        m_TrackingSegmentInput.Items.Clear()

        Const BUF_SIZE As Integer = 1024
        Dim buf As New Text.StringBuilder(BUF_SIZE)

        For i As Integer = 0 To iNumObjects - 1
            Orion_GetMarkerSetName(CONTEXT_THIS, i, buf)
            Me.m_TrackingObjectInput.Items.Add(buf.ToString())
        Next

        ' The current main set is remembered so it can be restored at the end. The segment queries
        ' run with the selected object as main, and with -1 when none is selected.
        Dim iMainSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        Orion_SetMainMarkerSet(CONTEXT_THIS, iSelectedObject)

        Dim iNumSegments As Integer = ModelControl_GetNumberOfSegments()

        For i As Integer = 0 To iNumSegments - 1
            ModelControl_GetSegmentName(i, buf)
            Me.m_TrackingSegmentInput.Items.Add(buf.ToString())
        Next

        ' This clamp runs only after the segment count is known.
        If (iSelectedSegment >= iNumSegments) Then iSelectedSegment = -1

        Orion_SetMainMarkerSet(CONTEXT_THIS, iMainSet)

        ' The handler is detached while the selection is set, so selecting the object does not
        ' re-enter this method through m_TrackingObjectInput_SelectedIndexChanged and wipe the
        ' segment selection to -1.
        RemoveHandler m_TrackingObjectInput.SelectedIndexChanged, AddressOf Me.m_TrackingObjectInput_SelectedIndexChanged
        m_TrackingObjectInput.SelectedIndex = iSelectedObject
        m_TrackingSegmentInput.SelectedIndex = iSelectedSegment
        AddHandler m_TrackingObjectInput.SelectedIndexChanged, AddressOf Me.m_TrackingObjectInput_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Lists only the async devices whose type is a plate, each as a (name, type) tuple. It selects
    ''' the entry whose type equals m_Plate.AsyncDeviceType and whose name equals the null-padded
    ''' stored name, or nothing if there is no such entry.
    ''' </summary>
    Private Sub RepopulateAsyncDeviceList()
        m_AsyncPlateCombo.Items.Clear()
        ' Item1 is the device name, so the combo's value is the name string.
        m_AsyncPlateCombo.ValueMember = "Item1"
        Dim iSelectedIndex As Integer = -1
        Dim DeviceCount As Integer = ADD_GetDeviceCount(-1)

        For i As Integer = 0 To DeviceCount - 1
            Dim iDeviceType As Integer = EVaRT_dll_Declarations.ADD_GetDeviceType(-1, i)
            If DEV_TypeIsPlate(iDeviceType) Then
                Dim buf As New System.Text.StringBuilder(260)
                ADD_GetDeviceName(-1, i, buf)
                Dim eDevType As AsyncDeviceType = ADD_GetDeviceType(-1, i)
                Dim item As New Tuple(Of String, AsyncDeviceType)(buf.ToString, eDevType)
                m_AsyncPlateCombo.Items.Add(item)

                If m_Plate.AsyncDeviceType = item.Item2 Then  'Speed up the search by first comparing the device type
                    Dim bMatches As Boolean = True

                    For j As Integer = 0 To m_Plate.AsyncDevice.Length - 1
                        ' AsyncDevice is null-padded, and comparison stops at the first null. The
                        ' stored name must match the whole device name. If several
                        ' devices match, the last one becomes the selection.
                        If m_Plate.AsyncDevice(j) = ChrW(0) Then ' Short circuit at the first char of the string
                            ' Example: a stored "FP1" followed by nulls reaches a null at j = 3.
                            ' That matches the device "FP1" (length 3) but not "FP10" (length 4).
                            bMatches = (j = item.Item1.Length)
                            Exit For
                        End If
                        ' A stored name longer than the device name, or any differing character,
                        ' rejects this device.
                        If j >= item.Item1.Length OrElse m_Plate.AsyncDevice(j) <> item.Item1(j) Then
                            bMatches = False
                            Exit For
                        End If
                    Next

                    If bMatches Then
                        ' The index of the tuple just added, because items are appended in device
                        ' order.
                        iSelectedIndex = m_AsyncPlateCombo.Items.Count - 1
                    End If
                End If
            End If
        Next

        ' -1 leaves the combo with no selection when no device matched.
        m_AsyncPlateCombo.SelectedIndex = iSelectedIndex
    End Sub

    ''' <summary>
    ''' ReinitializeForType runs before the values are written, so the calibration grid already has
    ''' the plate type's size when the loop below reads NumberOfRows and NumberOfCols.
    ''' </summary>
    Private Sub ResetForm()
        m_bResetting = True
        RepopulateTrackingLists(m_Plate.AttachedObjectIndex, m_Plate.AttachedSegmentIndex)
        RepopulateAsyncDeviceList()
        ReinitializeForType()

        If (m_TypeInput.Items.Count > 0) Then
            ' The list was just refilled with nothing selected, so selecting the description
            ' raises m_TypeInput_SelectedValueChanged. That sets the electrical origin grid to 2
            ' or 3 columns before the loop below uses NumberOfCols.
            m_TypeInput.SelectedItem = GetEnumDescription(m_Plate.Type)
        End If

        m_ScaleInput.Text = m_Plate.ScaleFactor.ToString
        m_WidthInput.Text = m_Plate.Width.ToString
        m_LengthInput.Text = m_Plate.Length.ToString

        ' KyowaDengyo plates use only the first two electrical origin values; the others use
        ' three.
        For i As Integer = 0 To m_ElectOriginInput.NumberOfCols - 1
            m_ElectOriginInput.SetMatrixValue(0, i, m_Plate.ElectricalOrigin(i))
        Next

        ' 3x3 matrices are stored flat, row by row: row j, column i is at j*3+i, so row 1, column
        ' 2 is element 5.
        For i As Integer = 0 To 2
            m_OriginInput.SetMatrixValue(0, i, m_Plate.Position(i))
            m_TrackingTOffsetInput.SetMatrixValue(0, i, m_Plate.AttachedPositionOffset(i))

            For j As Integer = 0 To 2
                m_OrientMatrixInput.SetMatrixValue(j, i, m_Plate.Orientation(j * 3 + i))
                m_TrackingROffsetInput.SetMatrixValue(j, i, m_Plate.AttachedOrientationOffset(j * 3 + i))
            Next
        Next

        ' The calibration array always uses a row stride of 12, whatever size is displayed. Row 2,
        ' column 3 is element 27. Values outside the displayed block are neither shown nor
        ' changed.
        For row As Integer = 0 To m_CalibMatrixInput.NumberOfRows - 1
            For col As Integer = 0 To m_CalibMatrixInput.NumberOfCols - 1
                m_CalibMatrixInput.SetMatrixValue(row, col, m_Plate.CalibrationMatrix(row * 12 + col))
            Next
        Next

        m_TrackingCB.Checked = m_Plate.AttachedToObject
        ' Builds the text from the whole character array, so any null padding stays in the string.
        m_SerialNumberInput.Text = New String(m_Plate.SerialNumber)

        m_bResetting = False
    End Sub

    ''' <summary>
    ''' Chooses the calibration grid size from m_Plate.Type and decides whether the tracking
    ''' checkbox, width/length panels and device-specific buttons apply. A type not listed leaves
    ''' both flags False and the size 0x0, which hides the calibration group.
    ''' </summary>
    Public Sub ReinitializeForType()
        Dim bRequiresPosition As Boolean
        Dim bRequiresWidthLength As Boolean
        Dim bIsTracking As Boolean = False
        Dim iCalibRows As Integer
        Dim iCalibCols As Integer

        Select Case m_Plate.Type
            Case DataTypes.DLLForcePlateType.AMTI,
                 DataTypes.DLLForcePlateType.Bertec,
                 DataTypes.DLLForcePlateType.DalriZo
                iCalibRows = 6
                iCalibCols = 6
                bRequiresPosition = False
                bRequiresWidthLength = True

            Case DataTypes.DLLForcePlateType.AMTIAccuGait, DataTypes.DLLForcePlateType.AMTIAccuGait_232
                iCalibRows = 6
                iCalibCols = 8
                bRequiresPosition = False
                bRequiresWidthLength = True

            Case DataTypes.DLLForcePlateType.IPECS
                iCalibRows = 6
                iCalibCols = 6
                bRequiresPosition = True
                bRequiresWidthLength = False

            Case DataTypes.DLLForcePlateType.Kistler
                iCalibRows = 8
                iCalibCols = 8
                bRequiresPosition = False
                bRequiresWidthLength = True

            Case DataTypes.DLLForcePlateType.KyowaDengyo
                iCalibRows = 6
                iCalibCols = 8
                bRequiresPosition = False
                bRequiresWidthLength = True

            Case DataTypes.DLLForcePlateType.Motek_VGait
                iCalibRows = 6
                iCalibCols = 6
                bRequiresPosition = False
                bRequiresWidthLength = True

            Case DataTypes.DLLForcePlateType.Treadmetrix
                iCalibRows = 12
                iCalibCols = 12
                bRequiresPosition = False
                bRequiresWidthLength = True

            Case DataTypes.DLLForcePlateType.AsyncDigital
                iCalibRows = 0
                iCalibCols = 0
                bRequiresPosition = False
                bRequiresWidthLength = True
        End Select

        m_TrackingCB.Visible = Not (bRequiresPosition)
        ' Only IPECS reaches this. The checkbox is hidden and forced on, so such a plate is always
        ' attached to an object.
        If (bRequiresPosition) Then m_TrackingCB.Checked = True ' always tracking
        m_PanelAsyncDevice.Visible = m_Plate.Type = DataTypes.DLLForcePlateType.AsyncDigital
        m_PanelWidth.Visible = bRequiresWidthLength
        m_PanelLength.Visible = bRequiresWidthLength

        ' AsyncDigital has a 0x0 grid, so its calibration group is hidden and its stored
        ' calibration values are left alone.
        If iCalibCols = 0 OrElse iCalibRows = 0 Then
            m_gbCalMatrix.Visible = False
        Else
            m_CalibMatrixInput.SetupMatrixInputs(iCalibRows, iCalibCols)
            m_gbCalMatrix.Visible = True
        End If

        m_btnTreadmetrixLocate.Visible = m_Plate.Type = DataTypes.DLLForcePlateType.Treadmetrix

        btnReadFromDevice.Visible = (m_Plate.Type = DataTypes.DLLForcePlateType.AsyncDigital)
    End Sub

    ''' <summary>
    ''' Descriptions are added in typeListOrdering order, skipping IPECS. IPECS is the array's last
    ''' entry, so each shown item's combo position equals its array index, which the handlers here
    ''' and UIToPlate rely on.
    ''' </summary>
    Private Sub SetupFPTypeLists()
        m_TypeInput.Items.Clear()

        'Add the plate types to the combo box
        For Each planetype As DataTypes.DLLForcePlateType In typeListOrdering
            If (planetype = DataTypes.DLLForcePlateType.IPECS) Then
                'Don't show IPECS plates for now
                Continue For
            End If
            m_TypeInput.Items.Add(GetEnumDescription(planetype))
        Next

    End Sub

    ''' <summary>
    ''' Maps the combo position back through typeListOrdering, then redoes the type layout.
    ''' KyowaDengyo shows its extra labels and switches the electrical origin group to two
    ''' transducer offsets; every other type uses the three-value electrical origin.
    ''' </summary>
    Private Sub m_TypeInput_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TypeInput.SelectedIndexChanged
        Dim dvType As DataTypes.DLLForcePlateType
        dvType = typeListOrdering(m_TypeInput.SelectedIndex)
        m_Plate.Type = dvType
        ReinitializeForType()

        Dim isKyowaDengyo As Boolean = (dvType = DataTypes.DLLForcePlateType.KyowaDengyo)
        m_KDCalMinus.Visible = isKyowaDengyo
        m_KDCalPlus.Visible = isKyowaDengyo
        m_KDConvLabel.Visible = isKyowaDengyo
        m_KDRangeLabel.Visible = isKyowaDengyo
        m_KDZerosLabel.Visible = isKyowaDengyo
        m_KDXYConv.Visible = isKyowaDengyo
        m_UnitsLabel6.Visible = isKyowaDengyo
        If (isKyowaDengyo) Then
            m_gbElectOrigin.Text = My.Resources.strTransducerOffsets
            m_ElectOriginInput.SetupMatrixInputs(1, 2)
        Else
            m_gbElectOrigin.Text = My.Resources.strElectricalOrigin
            m_ElectOriginInput.SetupMatrixInputs(1, 3)
        End If
        ' Ignored while ResetForm is running. Otherwise it copies the new type and the resized
        ' grid into m_Plate.
        RaiseEdited()
    End Sub

    ''' <summary>
    ''' Writes the same units text into all six unit labels.
    ''' </summary>
    Private Sub SetInputUnits(ByVal unitsStr As String)
        m_UnitsLabel1.Text = unitsStr
        m_UnitsLabel2.Text = unitsStr
        m_UnitsLabel3.Text = unitsStr
        m_UnitsLabel4.Text = unitsStr
        m_UnitsLabel5.Text = unitsStr
        m_UnitsLabel6.Text = unitsStr
    End Sub

    ''' <summary>
    ''' Each of these text buttons opens its own matrix control's text-entry dialog, with this form
    ''' as owner.
    ''' </summary>
    Private Sub m_CalibTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_CalibInputTxtButton.Click
        m_CalibMatrixInput.ShowTextInputDialog(Me)
    End Sub

    Private Sub m_ElectOriginTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ElectOriginTxtButton.Click
        m_ElectOriginInput.ShowTextInputDialog(Me)
    End Sub

    Private Sub m_LabMatrixTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_LabMatrixTxtButton.Click
        m_OrientMatrixInput.ShowTextInputDialog(Me)
    End Sub

    Private Sub m_LabOriginTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_LabOriginTxtButton.Click
        m_OriginInput.ShowTextInputDialog(Me)
    End Sub

    Private Sub m_TrackingTOffsetTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TrackingTOffsetTxtButton.Click
        m_TrackingTOffsetInput.ShowTextInputDialog(Me)
    End Sub

    Private Sub m_TrackingROffsetTxtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TrackingROffsetTxtButton.Click
        m_TrackingROffsetInput.ShowTextInputDialog(Me)
    End Sub

    ''' <summary>
    ''' The text, matrix, checkbox and combo handlers below all route to RaiseEdited.
    ''' </summary>
    Private Sub TextInput_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ScaleInput.Change, m_WidthInput.Change, m_LengthInput.Change, m_SerialNumberInput.Change
        RaiseEdited()
    End Sub

    Private Sub MatrixInput_Changed(ByVal sender As Object, ByVal eventArgs As MatrixValueChangedArgs) Handles m_ElectOriginInput.MatrixValueChanged, m_OrientMatrixInput.MatrixValueChanged, m_TrackingROffsetInput.MatrixValueChanged, m_TrackingTOffsetInput.MatrixValueChanged, m_CalibMatrixInput.MatrixValueChanged, m_OriginInput.MatrixValueChanged
        RaiseEdited()
    End Sub

    Private Sub m_TrackingCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TrackingCB.Click
        RaiseEdited()
    End Sub

    Private Sub ComboInput_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TrackingObjectInput.SelectedValueChanged, m_TrackingSegmentInput.SelectedValueChanged, m_AsyncPlateCombo.SelectedValueChanged
        RaiseEdited()
    End Sub

    ''' <summary>
    ''' Mirrors ResetForm, using the same flat layouts (stride 3 for orientations, stride 12 for
    ''' calibration). Text fields are converted implicitly to numbers, so non-numeric text in scale,
    ''' width or length raises a conversion exception here.
    ''' </summary>
    Private Sub UIToPlate()
        ' With no type selected, the previous type is kept.
        If m_TypeInput.SelectedIndex >= 0 Then
            m_Plate.Type = typeListOrdering(m_TypeInput.SelectedIndex)
        End If
        m_Plate.ScaleFactor = m_ScaleInput.Text
        m_Plate.Width = m_WidthInput.Text
        m_Plate.Length = m_LengthInput.Text

        ' Only two values are written for KyowaDengyo, so the third stored value keeps its old
        ' contents.
        For i As Integer = 0 To m_ElectOriginInput.NumberOfCols - 1
            m_Plate.ElectricalOrigin(i) = CSng(m_ElectOriginInput.GetMatrixValue(0, i))
        Next

        For i As Integer = 0 To 2
            m_Plate.Position(i) = CSng(m_OriginInput.GetMatrixValue(0, i))

            m_Plate.AttachedPositionOffset(i) = CSng(Me.m_TrackingTOffsetInput.GetMatrixValue(0, i))

            For j As Integer = 0 To 2
                m_Plate.Orientation(j * 3 + i) = CSng(Me.m_OrientMatrixInput.GetMatrixValue(j, i))
                m_Plate.AttachedOrientationOffset(j * 3 + i) = CSng(Me.m_TrackingROffsetInput.GetMatrixValue(j, i))
            Next
        Next

        For row As Integer = 0 To Me.m_CalibMatrixInput.NumberOfRows - 1
            For col As Integer = 0 To Me.m_CalibMatrixInput.NumberOfCols - 1
                m_Plate.CalibrationMatrix(row * 12 + col) = CSng(Me.m_CalibMatrixInput.GetMatrixValue(row, col))
            Next
        Next

        m_Plate.AttachedToObject = Me.m_TrackingCB.Checked
        ' -1 is stored when no object or segment is selected.
        m_Plate.AttachedObjectIndex = Me.m_TrackingObjectInput.SelectedIndex
        m_Plate.AttachedSegmentIndex = Me.m_TrackingSegmentInput.SelectedIndex

        ' The serial number is a fixed 16 characters. "AB12" becomes A, B, 1, 2 followed by 12
        ' nulls, and longer text is cut to 16 characters.
        For k As Integer = 0 To 15
            If Me.m_SerialNumberInput.Text.Length > k Then
                m_Plate.SerialNumber(k) = m_SerialNumberInput.Text.Chars(k)
            Else
                m_Plate.SerialNumber(k) = vbNullChar
            End If
        Next

        ' The selected name is copied null-padded, or cut to the array length. With no selection
        ' the name is cleared and the type becomes Unknown, which RepopulateAsyncDeviceList will
        ' not match.
        If Me.m_AsyncPlateCombo.SelectedItem IsNot Nothing Then
            Dim item As Tuple(Of String, AsyncDeviceType) = Me.m_AsyncPlateCombo.SelectedItem
            For j As Integer = 0 To m_Plate.AsyncDevice.Length - 1
                If (item.Item1.Length > j) Then
                    m_Plate.AsyncDevice(j) = item.Item1(j)
                Else
                    m_Plate.AsyncDevice(j) = vbNullChar
                End If
            Next
            m_Plate.AsyncDeviceType = item.Item2
        Else
            For j As Integer = 0 To m_Plate.AsyncDevice.Length - 1
                m_Plate.AsyncDevice(j) = vbNullChar
            Next
            m_Plate.AsyncDeviceType = AsyncDeviceType.Unknown
        End If
    End Sub

    ''' <summary>
    ''' Derives a Treadmetrix plate's origin, orientation, width and length from markers LoadCell1
    ''' to LoadCell4 of the main marker set on the current frame. Positions are scaled by the units
    ''' factor divided by 10 before use.
    ''' </summary>
    Private Sub m_btnTreadmetrixLocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnTreadmetrixLocate.Click
        Dim dScale As Single = Calibration_GetUnitsFactor(Nothing) / 10
        Dim iMainMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        If (iMainMarkerSet = -1) Then
            MsgBox("No MarkerSet selected")
            Exit Sub
        End If

        Dim iLC1 As Integer = Model_GetMarkerIndex("LoadCell1")
        Dim iLC2 As Integer = Model_GetMarkerIndex("LoadCell2")
        Dim iLC3 As Integer = Model_GetMarkerIndex("LoadCell3")
        Dim iLC4 As Integer = Model_GetMarkerIndex("LoadCell4")

        If Not (CheckIndices(iLC1, iLC2, iLC3, iLC4)) Then
            MsgBox("Error: The selected MarkerSet does not contain the following markers: LoadCell1, LoadCell2, LoadCell3, LoadCell4")
            Exit Sub
        End If

        Dim lc1(2), lc2(2), lc3(2), lc4(2) As Single
        Context_GetMarkerPosition(iLC1, lc1)
        Context_GetMarkerPosition(iLC2, lc2)
        Context_GetMarkerPosition(iLC3, lc3)
        Context_GetMarkerPosition(iLC4, lc4)

        ' Only the x coordinate of each marker is passed to this identification check.
        If Not (CheckForZeros(lc1(0), lc2(0), lc3(0), lc4(0))) Then
            MsgBox("Error: The following markers must be identified on the current frame: LoadCell1, LoadCell2, LoadCell3, LoadCell4")
            Exit Sub
        End If

        For i As Integer = 0 To 2
            lc1(i) *= dScale
            lc2(i) *= dScale
            lc3(i) *= dScale
            lc4(i) *= dScale
        Next

        ' Midpoint of LoadCell1 and LoadCell3: with x values of 100 and 300, (100 - 300) / 2 + 300
        ' gives 200.
        m_OriginInput.SetMatrixValue(0, 0, (lc1(0) - lc3(0)) / 2 + lc3(0))
        m_OriginInput.SetMatrixValue(0, 1, (lc1(1) - lc3(1)) / 2 + lc3(1))
        m_OriginInput.SetMatrixValue(0, 2, (lc1(2) - lc3(2)) / 2 + lc3(2))

        'Width
        Dim ux As Single() = Vec3(lc3, lc4)
        ' The width is the length of the vector built from LoadCell3 and LoadCell4, taken before
        ' Norm3 is applied. That vector becomes orientation row 0.
        Dim plateWidth As Single = Len3(ux)
        Norm3(ux)
        m_OrientMatrixInput.SetMatrixValue(0, 0, ux(0))
        m_OrientMatrixInput.SetMatrixValue(0, 1, ux(1))
        m_OrientMatrixInput.SetMatrixValue(0, 2, ux(2))

        'Length
        Dim uy As Single() = Vec3(lc4, lc1)
        ' The length comes from LoadCell4 and LoadCell1 in the same way, and that vector becomes
        ' orientation row 1.
        Dim plateLength As Single = Len3(uy)
        Norm3(uy)
        m_OrientMatrixInput.SetMatrixValue(1, 0, uy(0))
        m_OrientMatrixInput.SetMatrixValue(1, 1, uy(1))
        m_OrientMatrixInput.SetMatrixValue(1, 2, uy(2))

        'Height
        Dim uz As Single() = Cross3(ux, uy)
        Norm3(uz)
        m_OrientMatrixInput.SetMatrixValue(2, 0, uz(0))
        m_OrientMatrixInput.SetMatrixValue(2, 1, uz(1))
        m_OrientMatrixInput.SetMatrixValue(2, 2, uz(2))

        m_WidthInput.SetText(plateWidth)
        m_LengthInput.SetText(plateLength)

        ' A single RaiseEdited at the end copies all the newly filled controls into m_Plate
        ' together.
        RaiseEdited()
    End Sub

    Private Sub m_TrackingObjectInput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_TrackingObjectInput.SelectedIndexChanged
        ' A new object means a new segment list, so no segment is selected afterwards.
        RepopulateTrackingLists(m_TrackingObjectInput.SelectedIndex, -1)
    End Sub

    Private Sub btnReadFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadFromDevice.Click
        ' The device call below receives only m_iPlate, not this dialog's values, so unapplied
        ' edits would not be used.
        If (m_bIsEdited) Then
            MsgBox("Edits to this plate must be applied before using this tool. Press the Apply button in the force plate config popup.")
            Exit Sub
        End If

        Dim fX As Single
        Dim fY As Single
        Dim fZ As Single
        ' Only a return of 0 fills the three electrical origin columns. Any other result leaves
        ' the controls unchanged.
        If ForcePlates_ReadOriginFromDevice(m_iPlate, fX, fY, fZ) = 0 Then
            m_ElectOriginInput.SetMatrixValue(0, 0, fX)
            m_ElectOriginInput.SetMatrixValue(0, 1, fY)
            m_ElectOriginInput.SetMatrixValue(0, 2, fZ)
        End If
    End Sub
End Class
