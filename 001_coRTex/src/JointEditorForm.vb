Option Compare Text
Option Strict On
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Text

Friend Class JointEditorForm
	Inherits coRTex.SmartEditor
	
    ''' <summary>
    ''' This marks an unset angle limit or stiffness. Empty or "[None]" text maps to it, and it is
    ''' displayed as "[None]".
    ''' </summary>
    Const UNDEFINED_DOUBLE As Double = 99999.99

	''' <summary>
	''' This is set while FillOutForm writes the widgets, so change handlers ignore those
	''' programmatic changes.
	''' </summary>
	Dim m_bFillingOutForm As Boolean = False
	''' <summary>
	''' Axis whose frame last took focus. All per-axis change handlers and UpdateSnapValues write to
	''' this axis.
	''' </summary>
	Dim m_iAxis As Integer
	Dim MySegments() As DataTypes.SolverSegment
	Dim AxisFrame(2) As System.Windows.Forms.GroupBox
    Dim Combo_SnapTo(2) As System.Windows.Forms.ComboBox
    Dim MyTextEdit_X(2) As MyTextEdit
    Dim MyTextEdit_Y(2) As MyTextEdit
    Dim MyTextEdit_Z(2) As MyTextEdit
    Dim MyTextEdit_Ratio(2) As MyTextEdit
    Dim MyTextEdit_MinAngle(2) As MyTextEdit
    Dim MyTextEdit_MaxAngle(2) As MyTextEdit
    Dim MyTextEdit_MinAngleStiffness(2) As MyTextEdit
    Dim MyTextEdit_MaxAngleStiffness(2) As MyTextEdit

	''' <summary>
	''' Values are the item positions of the Snap to menus built in FillSnapToMenus, so both lists
	''' must keep the same order.
	''' </summary>
	Private Enum SnapToOption As Integer
		SNAPTO_NONE = 0
		''' <summary>
		''' Snaps the axis to the local +X direction of the segment. 
		''' </summary>
		SNAPTO_LOCALPLUSX
		''' <summary>
		''' Snaps the axis to the local -X direction of the segment. 
		''' </summary>
		SNAPTO_LOCALMINUSX
		''' <summary>
		''' Snaps the axis to the local +Y direction of the segment. 
		''' </summary>
		SNAPTO_LOCALPLUSY
		''' <summary>
		''' Snap the axis to the local -Y direction of the segment. 
		''' </summary>
		SNAPTO_LOCALMINUSY
		''' <summary>
		''' Snaps the axis to the local +Z direction of the segment. 
		''' </summary>
		SNAPTO_LOCALPLUSZ
		''' <summary>
		''' Snaps the axis to the local -Z direction of the segment. 
		''' </summary>
		SNAPTO_LOCALMINUSZ

		''' <summary>
		''' Snaps the axis to the parent segment's +X direction. 
		''' </summary>
		SNAPTO_PARENTPLUSX
		''' <summary>
		''' Snaps the axis to the parent segment's -X direction. 
		''' </summary>
		SNAPTO_PARENTMINUSX
		''' <summary>
		''' Snaps the axis to the parent segment's +Y direction. 
		''' </summary>
		SNAPTO_PARENTPLUSY
		''' <summary>
		''' Snaps the axis to the parent segment's -Y direction. 
		''' </summary>
		SNAPTO_PARENTMINUSY
		''' <summary>
		''' Snaps the axis to the parent segment's +Z direction. 
		''' </summary>
		SNAPTO_PARENTPLUSZ
		''' <summary>
		''' Snaps the axis to the parent segment's -Z direction. 
		''' </summary>
		SNAPTO_PARENTMINUSZ

		''' <summary>
		''' Snaps the axis to the +X direction in global coordinates. 
		''' </summary>
		SNAPTO_GLOBALPLUSX
		''' <summary>
		''' Snaps the axis to the -X direction in global coordinates. 
		''' </summary>
		SNAPTO_GLOBALMINUSX
		''' <summary>
		''' Snaps the axis to the +Y direction in global coordinates. 
		''' </summary>
		SNAPTO_GLOBALPLUSY
		''' <summary>
		''' Snaps the axis to the -Y direction in global coordinates. 
		''' </summary>
		SNAPTO_GLOBALMINUSY
		''' <summary>
		''' Snaps the axis to the +Z direction in global coordinates. 
		''' </summary>
		SNAPTO_GLOBALPLUSZ
		''' <summary>
		''' Snaps the axis to the -Z direction in global coordinates. 
		''' </summary>
		SNAPTO_GLOBALMINUSZ
	End Enum
	
	''' <summary>
	''' Counts the number of segments with the joint type set to global 
	''' </summary>
    Private Function GetNumberOfGlobalSegments() As Integer
        Dim iCount As Integer = 0, i As Integer

        For i = 0 To MySegments.Length - 1
            ' 6 DOF is the type listed as "6 DOF - GLOBAL".
            If MySegments(i).Joint.JointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF Then iCount += 1
        Next

        Return iCount
    End Function
	
	''' <summary>
	''' Init tasks which need to run whenever the form becomes visible
	''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        ' Order matters here. InitializeArrays loads MySegments and the control arrays the later
        ' steps use, and the joint menu must exist before RefreshMe builds the master menu from
        ' it.
        Try
            ' Initialize arrays that point to the controls
            InitializeArrays()

            ' Fill out menus of options
            FillOutJointMenu()
            FillSnapToMenus()

            ' Enable or disable appropriate controls based on the selected segments
            RefreshMe()
        Catch e As Exception
            MessageBox.Show("LoadOrPop exception = " & e.ToString)
        End Try
    End Sub

	''' <summary>
	''' Refresh info on this form, enabling/disabling controls as necessary 
	''' </summary>
    Public Sub RefreshMe()
        FillOutMasterSegmentMenu()
        FillOutForm()
    End Sub

    Private Sub FillOutMasterSegmentMenu()
        Dim numSegs As Integer

        numSegs = Skeleton_GetNumberOfSegments()

        ComboMasterSegment.Items.Clear()
        ' Entry 0 stands for no master, so a combo index is the master segment index plus one.
        ComboMasterSegment.Items.Add("[None]")
        For i = 0 To numSegs - 1
            Dim segNameBuilder As New StringBuilder(128)
            Skeleton_GetSegmentName(i, segNameBuilder)
            Dim segName As String = segNameBuilder.ToString

            ' ComboJointType must already be filled, because its item at joint type minus one
            ' supplies the text. The part after " - " becomes the suffix, so "1 DOF - Hinge" gives
            ' an entry like "Name - (Hinge)". This also requires MySegments to hold one entry per
            ' skeleton segment.
            Dim jointType As String = ComboJointType.Items.Item(CInt(MySegments(i).Joint.JointType) - 1).ToString
            jointType = jointType.Substring(jointType.IndexOf(" - ") + 3)
            ComboMasterSegment.Items.Add(segName + " - (" + jointType + ")")
        Next
    End Sub

    Private Sub FillOutJointMenu()
        ComboJointType.Items.Clear()
        ' The position of each entry plus one is taken as the SOLVER_JOINTTYPE value.
        ' FillOutMasterSegmentMenu, FillOutForm and ComboJointType_DropDownClosed all rely on
        ' this, so entries can't be reordered or inserted on their own.
        ComboJointType.Items.Add("1 DOF - Hinge")
        ComboJointType.Items.Add("1 DOF - Slider")
        ComboJointType.Items.Add("2 DOF - Universal")
        ComboJointType.Items.Add("3 DOF - Spherical")
        ComboJointType.Items.Add("3 DOF - Gimbal")
        ComboJointType.Items.Add("6 DOF - GLOBAL")
        ComboJointType.Items.Add("0 DOF - Fixed")
        ComboJointType.Items.Add("0 DOF - Shared Hinge")
        ComboJointType.Items.Add("0 DOF - Shared Slider")
        ComboJointType.Items.Add("0 DOF - Shared Universal")
        ComboJointType.Items.Add("0 DOF - Shared Spherical")
        ComboJointType.Items.Add("3 DOF - Translation")
    End Sub

	Private Sub FillSnapToMenus()
		Try
            Dim i As Integer
            For i = 0 To 2
                Combo_SnapTo(i).Items.Clear()
                ' The item position is passed straight to Solver_ComputeSnapToValues as the snap
                ' option. It matches SnapToOption: 0 is SNAPTO_NONE, followed by local, parent and
                ' global, each in the order +X, -X, +Y, -Y, +Z, -Z.
                Combo_SnapTo(i).Items.Add("-------------")
                Combo_SnapTo(i).Items.Add("Local +X")
                Combo_SnapTo(i).Items.Add("Local -X")
                Combo_SnapTo(i).Items.Add("Local +Y")
                Combo_SnapTo(i).Items.Add("Local -Y")
                Combo_SnapTo(i).Items.Add("Local +Z")
                Combo_SnapTo(i).Items.Add("Local -Z")
                Combo_SnapTo(i).Items.Add("Parent +X")
                Combo_SnapTo(i).Items.Add("Parent -X")
                Combo_SnapTo(i).Items.Add("Parent +Y")
                Combo_SnapTo(i).Items.Add("Parent -Y")
                Combo_SnapTo(i).Items.Add("Parent +Z")
                Combo_SnapTo(i).Items.Add("Parent -Z")
                Combo_SnapTo(i).Items.Add("Global +X")
                Combo_SnapTo(i).Items.Add("Global -X")
                Combo_SnapTo(i).Items.Add("Global +Y")
                Combo_SnapTo(i).Items.Add("Global -Y")
                Combo_SnapTo(i).Items.Add("Global +Z")
                Combo_SnapTo(i).Items.Add("Global -Z")
            Next i
        Catch e As Exception
            MessageBox.Show("FillSnapToMenu exception = " & e.ToString)
        End Try
	End Sub

    Private Sub FillOutForm()
        Try
            Dim bFirstSegmentFound As Boolean
            Dim iFirstSegmentFound As Integer
            Dim bMultipleSegmentsSelected As Boolean
            Dim bAllSameJointType As Boolean
            Dim bAllSameDofSharing As Boolean
            Dim bAllSameMasterSeg As Boolean

            'Prevent leftovers from prior events from entering this routine.
            If m_bFillingOutForm = True Then Return
            m_bFillingOutForm = True

            bFirstSegmentFound = False
            bMultipleSegmentsSelected = False
            bAllSameJointType = True
            bAllSameDofSharing = True
            bAllSameMasterSeg = True
            For i = 0 To MySegments.Length - 1
                If Segment_IsSelected(i) = 0 Then Continue For
                '' Retrieve information from the first segment found, and check
                '' whether selected segments have similar properties.
                If bFirstSegmentFound = False Then
                    iFirstSegmentFound = i
                End If
                ' This takes the previous value of bFirstSegmentFound, so it becomes true only on
                ' the second selected segment. On the first pass the segment is compared with
                ' itself and every flag stays true.
                bMultipleSegmentsSelected = bFirstSegmentFound
                bFirstSegmentFound = True
                ' Dof sharing and master are compared only between shared segments of the same
                ' type. A type mismatch already blanks everything that depends on the type.
                If MySegments(iFirstSegmentFound).Joint.JointType <> MySegments(i).Joint.JointType Then
                    bAllSameJointType = False
                ElseIf SolverUtils.JointType_IsShared(MySegments(iFirstSegmentFound).Joint.JointType) Then
                    For a = 0 To SolverUtils.JointType_NumberOfAxes(MySegments(iFirstSegmentFound).Joint.JointType) - 1
                        Dim first_DOF As Integer = MySegments(iFirstSegmentFound).Joint.Axes(a).SharedMasterDof
                        Dim this_DOF As Integer = MySegments(i).Joint.Axes(a).SharedMasterDof
                        If first_DOF <> this_DOF Then bAllSameDofSharing = False
                    Next a
                    If MySegments(iFirstSegmentFound).Joint.Master <> MySegments(i).Joint.Master Then
                        bAllSameMasterSeg = False
                    End If
                End If
            Next i

            '' If no segments selected, disable appropriate options
            If Not bFirstSegmentFound Then
                Me.label_JointName.Text = "No selection"
                Me.AxisFrame(0).Enabled = False
                Me.AxisFrame(1).Enabled = False
                Me.AxisFrame(2).Enabled = False
                Me.ComboMasterSegment.Enabled = False
                Me.ComboJointType.Enabled = False
                Me.ComboDofSharing.Enabled = False
                ' Exit Sub skips the reset at the end of the routine, so the flag is cleared here.
                m_bFillingOutForm = False
                Exit Sub
            End If

            '' Either multiple segments are selected, or the selection is empty:
            If bMultipleSegmentsSelected OrElse Not bFirstSegmentFound Then
                Me.ComboMasterSegment.Enabled = False
            Else
                Me.ComboMasterSegment.Enabled = SolverUtils.JointType_IsShared(MySegments(iFirstSegmentFound).Joint.JointType)
            End If

            '' Get Solver data for the /first/ selected segment
            With MySegments(iFirstSegmentFound)

                '' Fill out the [Name] of the joint.
                If bMultipleSegmentsSelected Then
                    label_JointName.Text = "Multiple Segments Selected"
                Else
                    Dim segNameBuilder As New StringBuilder(128)
                    Skeleton_GetSegmentName(iFirstSegmentFound, segNameBuilder)
                    label_JointName.Text = segNameBuilder.ToString
                End If
                ' This centres the name label. For example, a client width of 300 and a label
                ' width of 101 give 199 / 2 + 0.5 = 100.
                label_JointName.Left = CInt((Me.ClientSize.Width - Me.label_JointName.Width) / 2 + 0.5)

                '' Fill out the [Type] of joint
                If bAllSameJointType Then
                    ' The index is the joint type minus one, matching FillOutJointMenu.
                    Me.ComboJointType.SelectedIndex = CInt(.Joint.JointType) - 1
                Else
                    Me.ComboJointType.SelectedIndex = -1
                End If

                '' Fill out the available axes
                Dim bIsShared As Boolean = SolverUtils.JointType_IsShared(.Joint.JointType)
                For i As Integer = 0 To 2
                    Dim iJointType As DataTypes.SOLVER_JOINTTYPE = .Joint.JointType
                    ' Direction fields are used only for axes the joint type has, and only if its
                    ' axes are editable. Constraint fields are used only for joints that are not
                    ' shared. Ratio is used only for axes of shared joints. With mixed types in
                    ' the selection, all three are off.
                    Dim bIsEditable As Boolean = i < SolverUtils.JointType_NumberOfAxes(iJointType) AndAlso SolverUtils.JointType_EditableAxes(iJointType)
                    Dim bIsMaster As Boolean = i < SolverUtils.JointType_NumberOfAxes(iJointType) AndAlso SolverUtils.JointType_IsShared(iJointType)
                    SetAxisIsUsed(i, bIsEditable And bAllSameJointType, bIsMaster And bAllSameJointType, (Not bIsShared) And bAllSameJointType)
                Next i
                Me.FillOutAxes()

                '' Fill out [Degree of freedom sharing]
                Me.ComboDofSharing.Enabled = bAllSameJointType
                Me.FillOutDofSharing(MySegments(iFirstSegmentFound), bAllSameDofSharing)
                ComboJointType.Enabled = True

                '' Fill out the [master] of this segment
                If bAllSameMasterSeg Then
                    ' A master of -1 maps to index 0 "[None]", and segment k maps to index k + 1.
                    ComboMasterSegment.SelectedIndex = .Joint.Master + 1
                Else
                    ComboMasterSegment.SelectedIndex = -1
                End If

                labelStiffnessWarning.Visible = False

            End With
        Catch e As Exception
            MessageBox.Show("FillOutForm exception = " & e.ToString)
        End Try

        '' we're done filling out the form.
        m_bFillingOutForm = False
    End Sub

    ''' <summary>
    ''' Fills out the degree of freedom sharing choices and the axis frame captions.
    ''' </summary>
    ''' <param name="firstSegment">the first selected segment</param>
    ''' <param name="bAllSame">true of the dof sharing axes are shared across multiple selected segments. If false an empty placeholder is displayed but no edits are applied</param>
    ''' <remarks></remarks>
    Private Sub FillOutDofSharing(ByRef firstSegment As DataTypes.SolverSegment, ByVal bAllSame As Boolean)
        '' fill out the degree of freedom sharing commbo choices
        Dim slaveJoint As DataTypes.SOLVER_JOINTTYPE
        Dim numSlaveAxes As Integer = 0

        If SolverUtils.JointType_IsShared(firstSegment.Joint.JointType) Then
            slaveJoint = firstSegment.Joint.JointType
            numSlaveAxes = SolverUtils.JointType_NumberOfAxes(slaveJoint)
        End If

        Dim masterJoint As DataTypes.SOLVER_JOINTTYPE
        Dim numMasterAxes As Integer = 0
        Dim masterSegment As Integer = firstSegment.Joint.Master

        If masterSegment >= 0 Then
            masterJoint = MySegments(masterSegment).Joint.JointType
            numMasterAxes = SolverUtils.JointType_NumberOfAxes(masterJoint)
        End If

        Me.ComboDofSharing.Items.Clear()

        ' numSlaveAxes stays 0 for joint types that are not shared, so they get the single "No
        ' Master Axes" entry.
        Select Case numSlaveAxes
            Case 0 ''shared joint axes
                Me.ComboDofSharing.Enabled = False
                Me.ComboDofSharing.Items.Add("No Master Axes")
                Me.ComboDofSharing.SelectedIndex = 0
            Case 1 '' in this case either a 1 DOF shared hinge or a 3 DOF shared ball joint
                Me.ComboDofSharing.Enabled = True
                For i As Integer = 1 To 3
                    Me.ComboDofSharing.Items.Add("Master Axis " & i)
                Next i
                ' SharedMasterDof is zero based, matching "Master Axis 1" to "Master Axis 3" at
                ' positions 0 to 2.
                Me.ComboDofSharing.SelectedIndex = firstSegment.Joint.Axes(0).SharedMasterDof
            Case 2 '' in this case either a 2 DOF spherical or a 3 DOF gimbal joint
                If numMasterAxes = 2 Then
                    ''2 DOF case
                    Me.ComboDofSharing.Items.Add("Master Axes 1 & 2")
                    Me.ComboDofSharing.SelectedIndex = 0
                Else
                    ''3 DOF gimbal
                    Me.ComboDofSharing.Items.Add("Master Axes 1 & 2")
                    Me.ComboDofSharing.Items.Add("Master Axes 1 & 3")
                    Me.ComboDofSharing.Items.Add("Master Axes 2 & 3")

                    For masterAxis As Integer = 0 To 2
                        Dim bFound As Boolean = False
                        For slaveAxis As Integer = 0 To numSlaveAxes - 1
                            If firstSegment.Joint.Axes(slaveAxis).SharedMasterDof = masterAxis Then
                                bFound = True
                                Exit For
                            End If
                        Next slaveAxis

                        ' A gimbal slave has two axes, so one master axis goes unused, and its
                        ' number picks the entry. Unused axis 2 gives index 0 "1 & 2", unused 1
                        ' gives index 1 "1 & 3", and unused 0 gives index 2 "2 & 3". If more than
                        ' one is unused, the highest-numbered one decides.
                        If Not bFound Then Me.ComboDofSharing.SelectedIndex = 2 - masterAxis

                    Next masterAxis
                End If
            Case 3 '' the 3 DOF spherical Case
                Me.ComboDofSharing.Items.Add("Master Axes 1, 2, & 3")
                Me.ComboDofSharing.SelectedIndex = 0
            Case Else
                Debug.Assert(False)
        End Select

        ' This overrides the enabled state set earlier here and in FillOutForm. The combo is
        ' usable only when there is more than one choice.
        Me.ComboDofSharing.Enabled = (Me.ComboDofSharing.Items.Count > 1)
        ' When the selection has mixed sharing, the box is shown blank.
        If Me.ComboDofSharing.Enabled AndAlso Not bAllSame Then Me.ComboDofSharing.SelectedIndex = -1
        ''fill out the text in the axis frame
        For i As Integer = 0 To numSlaveAxes - 1
            If bAllSame AndAlso SolverUtils.JointType_IsShared(firstSegment.Joint.JointType) Then
                Dim dof As Integer = firstSegment.Joint.Axes(i).SharedMasterDof
                Me.AxisFrame(i).Text = "Axis " & (i + 1) & " (Master Dof " & (dof + 1) & ")"
            Else
                Me.AxisFrame(i).Text = "Axis " & (i + 1)
            End If
        Next i

        For i As Integer = numSlaveAxes To 2
            Me.AxisFrame(i).Text = "Axis " & (i + 1)
        Next
    End Sub

	''' <summary>
	''' Initializes the control arrays and reads the segment data from the solver.
	''' </summary>
	Private Sub InitializeArrays()
		AxisFrame(0) = _AxisFrame_0
		AxisFrame(1) = _AxisFrame_1
		AxisFrame(2) = _AxisFrame_2
        Dim i As Integer
        For i = 0 To AxisFrame.Length - 1
			InitializeAxisFocus(AxisFrame(i), i)
		Next i
		
		'' fill out arrays with control pointers
		Combo_SnapTo(0) = _SnapToCombo_0
		Combo_SnapTo(1) = _SnapToCombo_1
		Combo_SnapTo(2) = _SnapToCombo_2
		
		MyTextEdit_X(0) = TextBox_X_Axis1
		MyTextEdit_X(1) = TextBox_X_Axis2
		MyTextEdit_X(2) = TextBox_X_Axis3
		
		MyTextEdit_Y(0) = TextBox_Y_Axis1
		MyTextEdit_Y(1) = TextBox_Y_Axis2
		MyTextEdit_Y(2) = TextBox_Y_Axis3
		
		MyTextEdit_Z(0) = TextBox_Z_Axis1
		MyTextEdit_Z(1) = TextBox_Z_Axis2
		MyTextEdit_Z(2) = TextBox_Z_Axis3
		
		MyTextEdit_MinAngle(0) = TextBox_MinAngle1
		MyTextEdit_MinAngle(1) = TextBox_MinAngle2
		MyTextEdit_MinAngle(2) = TextBox_MinAngle3
		
		MyTextEdit_MinAngleStiffness(0) = MyTextEdit_MinAngleStiffness1
		MyTextEdit_MinAngleStiffness(1) = MyTextEdit_MinAngleStiffness2
		MyTextEdit_MinAngleStiffness(2) = MyTextEdit_MinAngleStiffness3
		
		MyTextEdit_MaxAngle(0) = TextBox_MaxAngle1
		MyTextEdit_MaxAngle(1) = TextBox_MaxAngle2
		MyTextEdit_MaxAngle(2) = TextBox_MaxAngle3
		
		MyTextEdit_MaxAngleStiffness(0) = MyTextEdit_MaxAngleStiffness1
		MyTextEdit_MaxAngleStiffness(1) = MyTextEdit_MaxAngleStiffness2
		MyTextEdit_MaxAngleStiffness(2) = MyTextEdit_MaxAngleStiffness3
		
		MyTextEdit_Ratio(0) = MyTextEdit_Ratio1
		MyTextEdit_Ratio(1) = MyTextEdit_Ratio2
		MyTextEdit_Ratio(2) = MyTextEdit_Ratio3
		
		'' fill out SolverSegment data acquisitions
		ReDim MySegments(Skeleton_GetNumberOfSegments - 1)
        For i = 0 To MySegments.Length - 1
            MySegments(i).Initialize()
            ' These are local copies of the solver segments. Edits go here first and are pushed
            ' with Solver_SetSegment_Preview.
            Solver_GetSegment(i, MySegments(i))
        Next i
	End Sub
	
	''' <summary>
	''' Ensures that the user can not close the form
	''' </summary>
    Private Sub JointEditorForm_FormClosing(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user is cancelled, so the form instance survives. Closes for other
        ' reasons go ahead.
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub JointEditorForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Return
        End If

        ' Edits made so far were only previews, and hiding the form is what commits them.
        ' MySegments is then dropped, so the next showing must run RefreshForLoadOrPop before any
        ' handler reads it.
        Solver_CommitChangesToModel()
        SetSelectedAxis(-1)

        MySegments = Nothing

        MainForm.ctlCaptureOutline.ClearPropertySelection()
    End Sub
	
	''' <summary>
	''' Fills out all of the axis controls.
	''' </summary>
	Private Sub FillOutAxes()
		Dim bAllAxisValuesSameAs0 As Boolean
		Dim bAllAxisValuesSameAs1 As Boolean
		Dim bAllAxisValuesSameAs2 As Boolean
		Dim bAllAxisValuesSameAs3 As Boolean
		Dim bAllAxisValuesSameAs4 As Boolean
		Dim bAllAxisValuesSameAs5 As Boolean
		Dim bAllAxisValuesSameAs6 As Boolean
		Dim bAllAxisValuesSameAs7 As Boolean
		Dim bAllAxisValuesSameAs8 As Boolean
		Dim FirstAxisData As DataTypes.SolverAxis
		Dim FirstSnapToMenuSelected As Integer
		Dim iFirstSegmentFound As Integer
		'' START OF CODE
		Try
			
            For iAxis As Integer = 0 To 2
                Dim iNumSegmentsSelected As Integer = 0
                iFirstSegmentFound = -1
                FirstSnapToMenuSelected = -1
                bAllAxisValuesSameAs0 = True
                bAllAxisValuesSameAs1 = True
                bAllAxisValuesSameAs2 = True
                bAllAxisValuesSameAs3 = True
                bAllAxisValuesSameAs4 = True
                bAllAxisValuesSameAs5 = True
                bAllAxisValuesSameAs6 = True
                bAllAxisValuesSameAs7 = True
                bAllAxisValuesSameAs8 = True
                For i As Integer = 0 To MySegments.Length - 1

                    '' Skip if it is not selected
                    If Segment_IsSelected(i) = 0 Then Continue For

                    iNumSegmentsSelected += 1

                    Dim tmp As DataTypes.SolverAxis = MySegments(i).Joint.Axes(iAxis)

                    '' This routine alters the [Snap to] drop down selection list.
                    '' update the [Snap to] drop down status.
                    UpdateSnapToAxes(i, iAxis)
                    '' Save the current state if it is the first
                    '' time going through this loop.
                    If iFirstSegmentFound = -1 Then
                        '' Initialize the array we use to compare against SolverSegment data
                        FirstAxisData = tmp

                        '' Initialize the variables we use to compare with other selected segments
                        FirstSnapToMenuSelected = Combo_SnapTo(iAxis).SelectedIndex

                        '' Initialize the value that let us know if a segment is selected or not
                        iFirstSegmentFound = i ''Set counter to the first segment found.
                    Else
                        With tmp
                            '' Compare the axis values of every other selected segment to
                            '' the corresponding axis values from the first segment selected
                            If .X <> FirstAxisData.X Then bAllAxisValuesSameAs0 = False
                            If .Y <> FirstAxisData.Y Then bAllAxisValuesSameAs1 = False
                            If .Z <> FirstAxisData.Z Then bAllAxisValuesSameAs2 = False
                            If .MinAngle <> FirstAxisData.MinAngle Then bAllAxisValuesSameAs3 = False
                            If .MaxAngle <> FirstAxisData.MaxAngle Then bAllAxisValuesSameAs4 = False
                            If .MinAngleStiffness <> FirstAxisData.MinAngleStiffness Then bAllAxisValuesSameAs5 = False
                            If .MaxAngleStiffness <> FirstAxisData.MaxAngleStiffness Then bAllAxisValuesSameAs6 = False
                            If .Ratio <> FirstAxisData.Ratio Then bAllAxisValuesSameAs7 = False
                            ' The combo was just set from segment i, so this compares each
                            ' segment's snap match with the first segment's.
                            If FirstSnapToMenuSelected <> Combo_SnapTo(iAxis).SelectedIndex Then bAllAxisValuesSameAs8 = False
                        End With
                    End If
                Next i
                '' If nothing is selected set all variables to false
                If iNumSegmentsSelected = 0 Then
                    bAllAxisValuesSameAs0 = False
                    bAllAxisValuesSameAs1 = False
                    bAllAxisValuesSameAs2 = False
                    bAllAxisValuesSameAs3 = False
                    bAllAxisValuesSameAs4 = False
                    bAllAxisValuesSameAs5 = False
                    bAllAxisValuesSameAs6 = False
                    bAllAxisValuesSameAs7 = False
                    bAllAxisValuesSameAs8 = False
                End If

                '' Fill out state of form widgets.
                If bAllAxisValuesSameAs8 AndAlso Combo_SnapTo(iAxis).Enabled Then
                    Combo_SnapTo(iAxis).SelectedIndex = FirstSnapToMenuSelected
                Else
                    Combo_SnapTo(iAxis).SelectedIndex = -1
                End If
                If bAllAxisValuesSameAs0 AndAlso MyTextEdit_X(iAxis).Enabled Then
                    MyTextEdit_X(iAxis).SetText(CStr(FirstAxisData.X))
                Else
                    MyTextEdit_X(iAxis).SetText("")
                End If
                If bAllAxisValuesSameAs1 AndAlso MyTextEdit_Y(iAxis).Enabled Then
                    MyTextEdit_Y(iAxis).SetText(CStr(FirstAxisData.Y))
                Else
                    MyTextEdit_Y(iAxis).SetText("")
                End If
                If bAllAxisValuesSameAs2 AndAlso MyTextEdit_Z(iAxis).Enabled Then
                    MyTextEdit_Z(iAxis).SetText(CStr(FirstAxisData.Z))
                Else
                    MyTextEdit_Z(iAxis).SetText("")
                End If
                ' UNDEFINED_DOUBLE is the stored "no limit" value and is shown as "[None]". The
                ' change handlers turn "[None]" or an empty field back into it.
                If bAllAxisValuesSameAs3 AndAlso (FirstAxisData.MinAngle <> UNDEFINED_DOUBLE) AndAlso MyTextEdit_MinAngle(iAxis).Enabled Then
                    MyTextEdit_MinAngle(iAxis).SetText(CStr(FirstAxisData.MinAngle))
                Else
                    MyTextEdit_MinAngle(iAxis).SetText("[None]")
                End If
                If bAllAxisValuesSameAs4 AndAlso (FirstAxisData.MaxAngle <> UNDEFINED_DOUBLE) AndAlso MyTextEdit_MaxAngle(iAxis).Enabled Then
                    MyTextEdit_MaxAngle(iAxis).SetText(CStr(FirstAxisData.MaxAngle))
                Else
                    MyTextEdit_MaxAngle(iAxis).SetText("[None]")
                End If
                ' A stored zero stiffness is also shown as "[None]". Values are rounded to whole
                ' numbers for display only, and Math.Round sends halves to even, so 12.5 shows as
                ' 12 and 13.5 as 14.
                If bAllAxisValuesSameAs5 AndAlso (FirstAxisData.MinAngleStiffness <> UNDEFINED_DOUBLE) AndAlso (FirstAxisData.MinAngleStiffness <> 0) AndAlso MyTextEdit_MinAngleStiffness(iAxis).Enabled Then
                    MyTextEdit_MinAngleStiffness(iAxis).SetText(CStr(Math.Round(FirstAxisData.MinAngleStiffness)))
                Else
                    MyTextEdit_MinAngleStiffness(iAxis).SetText("[None]")
                End If
                If bAllAxisValuesSameAs6 AndAlso (FirstAxisData.MaxAngleStiffness <> UNDEFINED_DOUBLE) AndAlso (FirstAxisData.MaxAngleStiffness <> 0) AndAlso MyTextEdit_MaxAngleStiffness(iAxis).Enabled Then
                    MyTextEdit_MaxAngleStiffness(iAxis).SetText(CStr(Math.Round(FirstAxisData.MaxAngleStiffness)))
                Else
                    MyTextEdit_MaxAngleStiffness(iAxis).SetText("[None]")
                End If
                If bAllAxisValuesSameAs7 AndAlso MyTextEdit_Ratio(iAxis).Enabled Then
                    MyTextEdit_Ratio(iAxis).SetText(CStr(FirstAxisData.Ratio))
                Else
                    MyTextEdit_Ratio(iAxis).SetText("")
                End If

                ' This is called per axis, so after the loop the warning reflects the last axis.
                StiffnessDisclaimer(iAxis)
            Next
			
		Catch e As Exception
			MessageBox.Show("FillAxes exception = " & e.ToString)
		End Try
	End Sub
	
	''' <summary>
	''' Fills out the [Snap to] option widget for the [DesiredAxis] axis of the
	''' [iSegment] segment
	''' </summary>
	''' <param name="iSegment">
    ''' The segment for which the [Snap to] drop down menu is being updated.
	''' </param>
	''' <param name="DesiredAxis">
    ''' The axis for which the [Snap to] drop down menu is being updated.
	''' </param>
	Private Sub UpdateSnapToAxes(ByVal iSegment As Integer, Optional ByVal DesiredAxis As Integer = -1)
		Dim iTempSegmentIndex As Integer
		Dim CurrentSolverSegment As DataTypes.SolverSegment
		Dim iVectorIndex As Integer
		Dim CurrentSolverAxis As DataTypes.SolverAxis
		Dim fpSnapVector(2) As Double
		Dim iReturnedValue As Integer
		
		iTempSegmentIndex = iSegment
        CurrentSolverSegment = MySegments(iTempSegmentIndex)

        For iVectorIndex = 0 To 2
            If iVectorIndex = DesiredAxis OrElse DesiredAxis = -1 Then
                CurrentSolverAxis = CurrentSolverSegment.Joint.Axes(iVectorIndex)
                ' This defaults to the "-------------" entry when no option reproduces the stored
                ' direction.
                Combo_SnapTo(iVectorIndex).SelectedIndex = 0
                ''If an empty selection check all possible snap positions to match
                ''the current selection vector.
                For i As Integer = 1 To Combo_SnapTo(iVectorIndex).Items.Count - 1
                    iReturnedValue = Solver_ComputeSnapToValues(iSegment, i, fpSnapVector)
                    ' An option matches only if the solver call succeeds and all three components
                    ' are exactly equal. The first match in menu order wins.
                    If (iReturnedValue = 0) AndAlso (fpSnapVector(0) = CurrentSolverAxis.X) AndAlso (fpSnapVector(1) = CurrentSolverAxis.Y) AndAlso (fpSnapVector(2) = CurrentSolverAxis.Z) Then
                        Combo_SnapTo(iVectorIndex).SelectedIndex = i
                        Exit For
                    End If
                Next i
            End If
        Next
	End Sub

    Private Sub StiffnessDisclaimer(ByVal iAxis As Integer)
        Try
            If iAxis = -1 Then labelStiffnessWarning.Visible = False
            ' Only the literal text "0" shows the warning, so "0.0" does not. FillOutAxes never
            ' writes "0", so the warning appears only after the user types it.
            If MyTextEdit_MinAngleStiffness(iAxis).Text = "0" Or MyTextEdit_MaxAngleStiffness(iAxis).Text = "0" Then
                labelStiffnessWarning.Visible = True
            Else
                labelStiffnessWarning.Visible = False
            End If
        Catch e As Exception
            MessageBox.Show("StiffnessDisclaimer exception = " & e.ToString)
        End Try
    End Sub

    Private Sub SetAxisIsUsed(ByVal iAxis As Integer, ByVal bUsed As Boolean, ByVal bAllowRatioEditing As Boolean, ByVal bAllowConstraintEditing As Boolean)
        '' If the current joint contains the axis
        Try
            If bUsed = False Then
                Combo_SnapTo(iAxis).Enabled = False
                MyTextEdit_X(iAxis).Enabled = False
                MyTextEdit_Y(iAxis).Enabled = False
                MyTextEdit_Z(iAxis).Enabled = False
                MyTextEdit_MinAngle(iAxis).Enabled = False
                MyTextEdit_MinAngleStiffness(iAxis).Enabled = False
                MyTextEdit_MaxAngle(iAxis).Enabled = False
                MyTextEdit_MaxAngleStiffness(iAxis).Enabled = False
                ' A frame whose axis is unused stays enabled when ratio editing is allowed, so the
                ' ratio can still be set.
                MyTextEdit_Ratio(iAxis).Enabled = bAllowRatioEditing
                AxisFrame(iAxis).Enabled = bAllowRatioEditing
            Else
                Combo_SnapTo(iAxis).Enabled = True
                MyTextEdit_X(iAxis).Enabled = True
                MyTextEdit_Y(iAxis).Enabled = True
                MyTextEdit_Z(iAxis).Enabled = True
                MyTextEdit_MinAngle(iAxis).Enabled = bAllowConstraintEditing
                MyTextEdit_MinAngleStiffness(iAxis).Enabled = bAllowConstraintEditing
                MyTextEdit_MaxAngle(iAxis).Enabled = bAllowConstraintEditing
                MyTextEdit_MaxAngleStiffness(iAxis).Enabled = bAllowConstraintEditing
                MyTextEdit_Ratio(iAxis).Enabled = bAllowRatioEditing
                AxisFrame(iAxis).Enabled = True
            End If
        Catch e As Exception
            MessageBox.Show("SetAxisIsUsed exception = " & e.ToString)
        End Try
    End Sub
	
	'' Axis initialization tasks
	
	Private Sub InitializeAxisFocus(ByVal c As System.Windows.Forms.Control, ByVal iAxis As Integer)
		'This procedure catches the 'focus' signals of an axis. A focus signal
		'occcurs when the user clicks within the axis' groupbox outside of any widget,
		'or when any child widget is selected. When an axis gets the focus, it
		'should highlight on the model display. When focus is lost, it should
		'remove the highlighting from the model.
		
		'First, set the 'Got focus' handlers of the axis groupbox.
		Select Case iAxis
			Case 0
				RemoveHandler c.GotFocus, AddressOf Axis1_GotFocus
				AddHandler c.GotFocus, AddressOf Axis1_GotFocus
			Case 1
				RemoveHandler c.GotFocus, AddressOf Axis2_GotFocus
				AddHandler c.GotFocus, AddressOf Axis2_GotFocus
			Case 2
                RemoveHandler c.GotFocus, AddressOf Axis3_GotFocus
                AddHandler c.GotFocus, AddressOf Axis3_GotFocus
        End Select
        For Each subcontrol As Control In c.Controls
            ' Every nested control in the frame gets the same handler, so focusing any field in a
            ' frame selects that axis.
            InitializeAxisFocus(subcontrol, iAxis)
        Next subcontrol

	End Sub
	
	Private Sub Axis1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
		HighlightCurrentAxis(0)
	End Sub
	
	Private Sub Axis2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
		HighlightCurrentAxis(1)
	End Sub
	
	Private Sub Axis3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
		HighlightCurrentAxis(2)
	End Sub
	
	Private Sub HighlightCurrentAxis(ByVal iAxis As Integer)
		Try
			''Set selected axis to be the current one.
			m_iAxis = iAxis

            SetSelectedAxis(iAxis)

			'Highlight only the current axis.
			For i As Integer = 0 To 2
				If i = iAxis Then
					' Only the focused axis frame is drawn in bold.
					AxisFrame(i).Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
				Else
					AxisFrame(i).Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
				End If
			Next i

            StiffnessDisclaimer(iAxis)
			
			MainDisplay_RequestRedrawType(TYPE_3D)
        Catch e As Exception
            MessageBox.Show("HighlightCurrentAxisPanel exception = " & e.ToString)
		End Try
	End Sub

	Private Sub ChangeJointRange(ByVal iSeg As Integer, ByVal iAxis As Integer, ByVal minValue As Double, ByVal maxValue As Double)
		MySegments(iSeg).Joint.Axes(iAxis).MinAngle = minValue
		MySegments(iSeg).Joint.Axes(iAxis).MaxAngle = maxValue
		Solver_SetSegment_Preview(iSeg, MySegments(iSeg))
	End Sub

    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean
        '' This code is to handle clicking inside the display.
        '' The only way it is excuted is if the mouse could actually be down inside the
        '' display. It is possible to get here and have it be too early. When this happens the picture box
        '' is ignoring a first click. It is essentially grabbing focus.  
        '' Returning immediately allows for proper operation for the any click following
        '' the false start.  It is the most direct solution at this time.

        Try
            If Not e.Left Then Return False

            ''Pick nearest of segments in this list
            Dim iFilter(8) As Integer
            For i As Integer = 0 To iFilter.Length - 1
                iFilter(i) = If(i = 4, -1, 0)
            Next
            '' if iType is equal to 4 then something was selected.
            Dim iType As Integer = MainDisplay_PickNearestOfThese(e.X, e.Y, iFilter)
            Dim iTempSelection As Integer = MainDisplay_GetSelectedIndex()
            If iType = 4 Then   '' Selection type = 4  in this case, means a segment was selected..
                If e.Ctrl Then
                    If Segment_IsSelected(iTempSelection) <> 0 Then
                        ' Previewed edits are committed before a segment leaves the selection,
                        ' because the change handlers write only to selected segments.
                        Solver_CommitChangesToModel()
                        Segment_SetSelected(iTempSelection, 0)
                    Else
                        ' Adding to the selection commits nothing, so pending previews stay
                        ' pending.
                        Segment_SetSelected(iTempSelection, 1)
                    End If
                Else
                    Solver_CommitChangesToModel()
                    Segment_SetAsSelected(iTempSelection)
                End If
                MainForm.SelectionChanged()
            ElseIf iType = -2 Then  '' Selection type = -2 in this case, means nothing was selected.

                Solver_CommitChangesToModel()
                Model_SelectNone()
                MainForm.SelectionChanged()
            End If

            ' Any handled left click returns True, whether or not something was picked. An
            ' exception falls through to the end and returns False.
            Return True

        Catch ex As Exception
            MessageBox.Show("Image_MouseDown exception = " & ex.ToString)
        End Try
    End Function

    Private Sub MinAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_MinAngle3.Change, TextBox_MinAngle2.Change, TextBox_MinAngle1.Change
        If m_bFillingOutForm Then Exit Sub

        Try

            Dim i As Integer
            Dim fpNewValue As Double

            '' for each segment loop
            For i = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For
                If MySegments(i).Joint.Axes Is Nothing Then Continue For

                '' get the new text value, and post it to the axis.
                Dim myTextEdit As MyTextEdit = CType(sender, MyTextEdit)

                ' Empty or "[None]" clears the limit by storing UNDEFINED_DOUBLE. Text that CDbl
                ' can't parse throws at the first selected segment, before any segment changes,
                ' and the Catch reports it.
                If myTextEdit.Text = "" Or myTextEdit.Text = "[None]" Then
                    fpNewValue = UNDEFINED_DOUBLE
                Else
                    fpNewValue = CDbl(myTextEdit.Text)
                End If

                ' The axis written is m_iAxis, the axis that last took focus, not the axis whose
                ' box raised the event. An edit lands on the right axis only if
                ' HighlightCurrentAxis has already run for that frame.
                MySegments(i).Joint.Axes(m_iAxis).MinAngle = fpNewValue
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("MinAngle_TextChanged = " & e1.ToString)
        End Try
    End Sub

    Private Sub MaxAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_MaxAngle3.Change, TextBox_MaxAngle2.Change, TextBox_MaxAngle1.Change
        If m_bFillingOutForm Then Exit Sub

        Try

            Dim i As Integer
            Dim fpNewValue As Double

            For i = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For
                If MySegments(i).Joint.Axes Is Nothing Then Exit Sub

                '' get the new text value, and post it to the axis.
                Dim myTextEdit As MyTextEdit = CType(sender, MyTextEdit)
                If myTextEdit.Text = "" Or myTextEdit.Text = "[None]" Then
                    fpNewValue = UNDEFINED_DOUBLE
                Else
                    fpNewValue = CDbl(myTextEdit.Text)
                End If

                MySegments(i).Joint.Axes(m_iAxis).MaxAngle = fpNewValue
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("MaxAngle_TextChanged = " & e1.ToString)

        End Try
    End Sub

    Private Sub MinAngleStiffness_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextEdit_MinAngleStiffness2.Change, MyTextEdit_MinAngleStiffness1.Change, MyTextEdit_MinAngleStiffness3.Change
        If m_bFillingOutForm Then Exit Sub

        Try
            Dim fpNewValue As Double
            Dim myTextEdit As MyTextEdit = CType(sender, MyTextEdit)

            For i As Integer = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For

                '' get the new text value, and post it to the axis.
                If myTextEdit.Text = "" Or myTextEdit.Text = "[None]" Then
                    fpNewValue = UNDEFINED_DOUBLE
                Else
                    fpNewValue = CDbl(myTextEdit.Text)
                End If

                MySegments(i).Joint.Axes(m_iAxis).MinAngleStiffness = fpNewValue
                StiffnessDisclaimer(m_iAxis)
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("Stiffness_TextChanged exception = " & e1.ToString)
        End Try
    End Sub

    Private Sub MaxAngleStiffness_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextEdit_MaxAngleStiffness3.Change, MyTextEdit_MaxAngleStiffness2.Change, MyTextEdit_MaxAngleStiffness1.Change
        If m_bFillingOutForm Then Exit Sub

        Try
            Dim myTextEdit As MyTextEdit = CType(sender, MyTextEdit)

            For i As Integer = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For

                '' get the new text value, and post it to the axis.
                Dim fpNewValue As Double
                If myTextEdit.Text = "" Or myTextEdit.Text = "[None]" Then
                    fpNewValue = UNDEFINED_DOUBLE
                Else
                    fpNewValue = CDbl(myTextEdit.Text)
                End If

                MySegments(i).Joint.Axes(m_iAxis).MaxAngleStiffness = fpNewValue
                StiffnessDisclaimer(m_iAxis)
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("Stiffness_TextChanged = " & e1.ToString)

        End Try
    End Sub

    Private Sub AxisX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_X_Axis1.Change, TextBox_X_Axis2.Change, TextBox_X_Axis3.Change
        Try
            If m_bFillingOutForm Then Exit Sub

            For i As Integer = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For

                ' This reads the X box of m_iAxis, not the sender. Text that CDbl can't parse,
                ' including an empty field, throws before any segment changes.
                MySegments(i).Joint.Axes(m_iAxis).X = CDbl(MyTextEdit_X(m_iAxis).Text)
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("Axis_TextChanged = " & e1.ToString)
        End Try
    End Sub

    Private Sub AxisY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Y_Axis3.Change, TextBox_Y_Axis2.Change, TextBox_Y_Axis1.Change
        Try
            If m_bFillingOutForm Then Exit Sub

            For i As Integer = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For

                MySegments(i).Joint.Axes(m_iAxis).Y = CDbl(MyTextEdit_Y(m_iAxis).Text)
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("Axis_TextChanged = " & e1.ToString)

        End Try
    End Sub

    Private Sub AxisZ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Z_Axis3.Change, TextBox_Z_Axis2.Change, TextBox_Z_Axis1.Change
        Try
            If m_bFillingOutForm Then Exit Sub

            For i As Integer = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For

                MySegments(i).Joint.Axes(m_iAxis).Z = CDbl(MyTextEdit_Z(m_iAxis).Text)
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("Axis_TextChanged = " & e1.ToString)
        End Try
    End Sub

    Private Sub Ratio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextEdit_Ratio3.Change, MyTextEdit_Ratio2.Change, MyTextEdit_Ratio1.Change
        Try
            If m_bFillingOutForm Then Exit Sub

            For i As Integer = 0 To MySegments.Length - 1
                '' Skip if it is not selected
                If Segment_IsSelected(i) = 0 Then Continue For

                ' The ratio follows the same rules: it uses the box of m_iAxis, and unparsable
                ' text throws before any segment changes.
                MySegments(i).Joint.Axes(m_iAxis).Ratio = CDbl(MyTextEdit_Ratio(m_iAxis).Text)
                Solver_SetSegment_Preview(i, MySegments(i))
            Next i

        Catch e1 As Exception
            MessageBox.Show("Axis_TextChanged = " & e1.ToString)
        End Try
    End Sub

	''' <summary>
    ''' Updates the X Y and Z values of an axis that is being set to either
	''' a local, parent or global XYZ direction.
	''' </summary>
	Private Sub UpdateSnapValues()
		'This procedure updates the XYZ values of any axis that is being snapped.
        Dim i As Integer, iReturnedValue As Integer
		Dim iLowestSelectedSegment As Integer = -1
		Dim fpSnapVector(2) As Double
		
		If m_bFillingOutForm Then Exit Sub
		
        For i = 0 To MySegments.Length - 1
			'' Skip if it is not selected
            If Segment_IsSelected(i) = 0 Then Continue For
			
			' The menu position is the snap option, and each segment gets the vector computed for
			' itself. The text boxes end up showing the last selected segment's vector. A nonzero
			' return leaves that segment's axis unchanged, but it is still previewed.
			iReturnedValue = Solver_ComputeSnapToValues(i, Combo_SnapTo(m_iAxis).SelectedIndex, fpSnapVector)
			If iReturnedValue = 0 Then
				MySegments(i).Joint.Axes(m_iAxis).X = fpSnapVector(0)
				MySegments(i).Joint.Axes(m_iAxis).Y = fpSnapVector(1)
				MySegments(i).Joint.Axes(m_iAxis).Z = fpSnapVector(2)
				MyTextEdit_X(m_iAxis).SetText(CStr(fpSnapVector(0)))
				MyTextEdit_Y(m_iAxis).SetText(CStr(fpSnapVector(1)))
				MyTextEdit_Z(m_iAxis).SetText(CStr(fpSnapVector(2)))
			End If
            Solver_SetSegment_Preview(i, MySegments(i))
        Next i
	End Sub
	
	Private Sub ComboJointType_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboJointType.DropDownClosed
        ' Nothing chosen, such as the blank shown for mixed types, changes nothing.
        If ComboJointType.SelectedIndex < 0 Then Exit Sub
        ' Plus one turns the menu position into the joint type value.
        Me.SetJointTypeForSelectedSegments(CType(ComboJointType.SelectedIndex + 1, DataTypes.SOLVER_JOINTTYPE))
    End Sub

    Private Sub ComboMasterSegment_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboMasterSegment.DropDownClosed
        If ComboMasterSegment.SelectedIndex < 0 Then Exit Sub
        ' Minus one undoes the "[None]" offset: "[None]" passes -1 and segment k's entry passes k.
        SetMasterSegmentForSelectedSegments(ComboMasterSegment.SelectedIndex - 1)
        FillOutForm()
    End Sub

    Private Sub ComboDofSharing_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDofSharing.DropDownClosed
        'Exit if nothing is selected in the Combo box
        If ComboDofSharing.SelectedIndex < 0 Then Exit Sub
        'Reverse lookup is used to get shared slave dof and master dof values
        Dim menuString As String = Me.ComboDofSharing.SelectedItem.ToString()
        '' first slave to master, for the slave axis 1
        Dim masterDofs() As Integer = {-1, -1, -1}

        Dim index As Integer = 0
        Dim digits() As Char = {"1"c, "2"c, "3"c}

        For i As Integer = 0 To 2
            ' The master dofs are read back from the digits in the chosen item text. "Master Axes
            ' 1 & 3" gives {0, 2, -1} and "Master Axis 2" gives {1, -1, -1}. Menu text must
            ' contain no other digits from 1 to 3, and slave axes beyond the digits found stay -1.
            index = menuString.IndexOfAny(digits, index)
            If index = -1 Then Exit For
            masterDofs(i) = CInt(Val(menuString(index))) - 1
            index += 1
        Next i

        Me.SetDofSharingForSelectedSegments(masterDofs)
        FillOutForm()
    End Sub

    ''' <summary>
    ''' Sets the joint type of each selected segment to [iJointType] if 
    ''' that is possible.
    ''' </summary>
    ''' <param name="iJointType">
    ''' The joint type of the segment.
    ''' </param>
    Private Sub SetJointTypeForSelectedSegments(ByVal iJointType As DataTypes.SOLVER_JOINTTYPE)
        Dim sb As StringBuilder = New StringBuilder

        For i As Integer = 0 To MySegments.Length - 1
            If Segment_IsSelected(i) <> 0 Then
                SetSegmentJointType(i, iJointType, sb)
            End If
        Next i
        ' Refusals from all segments are gathered and shown in one message box.
        If sb.Length > 0 Then MsgBox(sb.ToString)
    End Sub

	''' <summary>
	''' Changes the joint type of segment [iSegment] to [iNewJointType],
	''' assigning or clearing its master segment and resetting its axes.
	''' </summary>
	''' <param name="iSegment">
    ''' The segment in question.
	''' </param>
    Private Sub SetSegmentJointType(ByVal iSegment As Integer, ByVal iNewJointType As DataTypes.SOLVER_JOINTTYPE, ByVal statusMes As StringBuilder)
        '' Basic idea is to change the joint type of the segment
        '' Initialize some variables

        Dim sSegName As String = SolverUtils.SolverSegment_GetName(iSegment)
        Dim iOldJointType As DataTypes.SOLVER_JOINTTYPE = MySegments(iSegment).Joint.JointType
        ' An unchanged type leaves the master, axes and slaves as they are.
        If iOldJointType = iNewJointType Then Exit Sub

        '' If this is the only global joint then there is nothing to do
        If GetNumberOfGlobalSegments() < 2 AndAlso (iOldJointType = DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF) Then
            statusMes.Append("Can not change joint type of segment " & sSegName & ". It is the only segment with a global joint type." & vbCrLf)
            Exit Sub
        End If

        ''determine if we are a shared type or a constrained type joint
        ''A shared type does not need a constrained type joint 
        ''to automatically be assigned as the master the master is 
        ''set by the user but will initially point to the default parent
        Dim bIsShared As Boolean
        If SolverUtils.JointType_IsShared(iNewJointType) Then
            bIsShared = True
            ' An existing master is kept when its joint type is still compatible. Only otherwise
            ' is the parent chain searched.
            Dim nNewMaster As Integer = MySegments(iSegment).Joint.Master
            If nNewMaster < 0 Then
                bIsShared = False
            Else
                Dim masterType As DataTypes.SOLVER_JOINTTYPE = MySegments(nNewMaster).Joint.JointType
                Dim bIsCompatible As Boolean = SolverUtils.JointType_CheckMasterSlave(iNewJointType, masterType)
                If Not bIsCompatible Then bIsShared = False
            End If

            If Not bIsShared Then
                Dim iMasterNumAxes As Integer = SolverUtils.JointType_NumberOfAxes(iNewJointType)
                Dim maxSegment As Integer = iSegment
                Dim nNewParent As Integer = Skeleton_GetSegmentParent(iSegment)
                Do Until nNewParent = -1
                    ' Selected ancestors are skipped because they are being changed in the same
                    ' batch.
                    If Segment_IsSelected(nNewParent) = 0 And
                        SolverUtils.JointType_CheckMasterSlave(iNewJointType, MySegments(nNewParent).Joint.JointType) Then

                        MySegments(iSegment).Joint.Master = nNewParent
                        Exit Do
                    End If
                    maxSegment = nNewParent
                    nNewParent = Skeleton_GetSegmentParent(maxSegment)
                Loop

                ' No compatible ancestor was found, so maxSegment, the topmost segment reached,
                ' becomes the master anyway.
                If nNewParent = -1 Then
                    MySegments(iSegment).Joint.Master = maxSegment
                    statusMes.Append("No compatible Master Segment found in the parent chain. Setting Master Segment to the Root Segment")
                End If
            End If
        Else
            MySegments(iSegment).Joint.Master = -1
        End If

        ''Set the new values of the segment in the TEMPORARY set of values
        MySegments(iSegment).Joint.JointType = iNewJointType
        ' Every type change resets the three axes to +X, -Z and +Y, with ratio 1 and one-to-one
        ' dof sharing. Angle limits and stiffness are kept.
        MySegments(iSegment).Joint.Axes(0).X = 1.0#
        MySegments(iSegment).Joint.Axes(0).Y = 0#
        MySegments(iSegment).Joint.Axes(0).Z = 0#
        MySegments(iSegment).Joint.Axes(0).Ratio = 1.0#
        MySegments(iSegment).Joint.Axes(0).SharedMasterDof = 0

        MySegments(iSegment).Joint.Axes(1).X = 0#
        MySegments(iSegment).Joint.Axes(1).Y = 0#
        MySegments(iSegment).Joint.Axes(1).Z = -1.0#
        MySegments(iSegment).Joint.Axes(1).Ratio = 1.0#
        MySegments(iSegment).Joint.Axes(1).SharedMasterDof = 1

        MySegments(iSegment).Joint.Axes(2).X = 0#
        MySegments(iSegment).Joint.Axes(2).Y = 1.0#
        MySegments(iSegment).Joint.Axes(2).Z = 0#
        MySegments(iSegment).Joint.Axes(2).Ratio = 1.0#
        MySegments(iSegment).Joint.Axes(2).SharedMasterDof = 2

        'Send the values over to the Solver for the selected segment.
        Solver_SetSegment_Preview(iSegment, MySegments(iSegment))

        '' update the joint type for existing shared joints using this joint as its master
        For i As Integer = 0 To MySegments.Length - 1
            Dim slaveName As String = SolverUtils.SolverSegment_GetName(i)
            ' Slaves that use this segment as their master are checked against the new type.
            ' Incompatible ones are freed and lose their master.
            If MySegments(i).Joint.Master = iSegment Then
                Dim slaveJoint As DataTypes.SOLVER_JOINTTYPE = MySegments(i).Joint.JointType
                ''break the master joint type assignment if it is no longer compatible
                If Not SolverUtils.JointType_CheckMasterSlave(slaveJoint, iNewJointType) Then
                    statusMes.Append("The master joint type of segment " & slaveName & " is no longer compatible with its joint type. This joint has been freed." & vbCrLf)
                    MySegments(i).Joint.JointType = SolverUtils.JointType_GetFreed(slaveJoint)
                    MySegments(i).Joint.Master = -1
                    Solver_SetSegment_Preview(i, MySegments(i))
                End If
            End If
        Next i

        '' do a full refresh of the joint properties to update the dof sharing 
        MainForm.ctlCaptureOutline.RefreshProperties(True)
        ' This runs once per changed segment, so with several segments selected the form is
        ' rebuilt after each one.
        RefreshMe()

    End Sub

    ''' <summary>
    ''' Sets the master segment for the selected segments
    ''' </summary>
    ''' <param name="iMaster"></param>
    ''' <remarks></remarks>
    Private Sub SetMasterSegmentForSelectedSegments(ByVal iMaster As Integer)
        Dim sb As StringBuilder = New StringBuilder

        ' A selected segment can't become the master of the selection it belongs to.
        If Segment_IsSelected(iMaster) <> 0 Then
            MsgBox("This segment is seleced, it can not be set as its own master.")
        Else
            For i As Integer = 0 To MySegments.Length - 1
                If Segment_IsSelected(i) <> 0 Then SetSegmentMaster(i, iMaster, sb)
            Next i
            If sb.Length > 0 Then MsgBox(sb.ToString)
        End If
    End Sub

    Private Sub SetSegmentMaster(ByVal iSegment As Integer, ByVal iMaster As Integer, ByVal statusMes As StringBuilder)
        Dim iOldMaster As Integer = MySegments(iSegment).Joint.Master
        Dim sSegName As String = SolverUtils.SolverSegment_GetName(iSegment)
        Dim sMasterName As String = "GLOBAL"
        If iMaster >= 0 Then sMasterName = SolverUtils.SolverSegment_GetName(iMaster)

        ''determine if we are a shared type or a constrained type joint
        ''A shared type does not need a constrained type joint 
        ''to automatically be assigned as the master the master is 
        ''set by the user but will initially point to the default parent
        If iMaster < 0 Then
            '' If the segment had a master, remove the master and free the joint type
            If iOldMaster >= 0 Then
                statusMes.Append(sSegName & " has had its joint type freed." & vbCrLf)
                ' Removing the master also frees the joint type in the same step.
                MySegments(iSegment).Joint.JointType = SolverUtils.JointType_GetFreed(MySegments(iSegment).Joint.JointType)
                MySegments(iSegment).Joint.Master = -1
                Solver_SetSegment_Preview(iSegment, MySegments(iSegment))
            End If
        Else
            Dim jointType As DataTypes.SOLVER_JOINTTYPE = MySegments(iSegment).Joint.JointType
            Dim masterType As DataTypes.SOLVER_JOINTTYPE = MySegments(iMaster).Joint.JointType
            If Not SolverUtils.JointType_IsShared(jointType) Then
                ''slave joint is not a shared type
                statusMes.Append("This segment's joint type must be changed to a shared type before setting the master segment." & vbCrLf & vbCrLf)
            ElseIf Not SolverUtils.JointType_CheckMasterSlave(jointType, masterType) Then
                ''inappropriate selection
                statusMes.Append("The master segment joint type is incompatible with segment " & sSegName & "." & vbCrLf & "Master segments can only be set for shared joints where the master joint" & vbCrLf & "has at least as many rotational degrees of freedom as the slave joint." & vbCrLf & vbCrLf)
            Else
                ' Only a shared joint with a compatible master gets the new master. Refusals are
                ' reported through statusMes and leave the segment unchanged.
                MySegments(iSegment).Joint.Master = iMaster
                Solver_SetSegment_Preview(iSegment, MySegments(iSegment))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the dof sharing mapping for the axes of the selected segments
    ''' </summary>
    ''' <param name="masterDofs">A zero based one dimensional array each entry is the master dof
    ''' for the respective axes of the slave segment </param>
    ''' <remarks></remarks>
    Private Sub SetDofSharingForSelectedSegments(ByVal masterDofs() As Integer)
        Dim sb As StringBuilder = New StringBuilder

        For i As Integer = 0 To MySegments.Length - 1
            If Segment_IsSelected(i) <> 0 Then SetSegmentDofSharing(i, masterDofs)
        Next i
        If sb.Length > 0 Then MsgBox(sb.ToString)
    End Sub

    Private Sub SetSegmentDofSharing(ByVal iSegment As Integer, ByVal masterDofs() As Integer)
        Dim axis1MasterDof As Integer = masterDofs(0), axis2MasterDof As Integer = masterDofs(1), axis3MasterDof As Integer = masterDofs(2)

        ' This is applied to every selected segment whatever its type, and -1 marks a slave axis
        ' with no master dof.
        MySegments(iSegment).Joint.Axes(0).SharedMasterDof = axis1MasterDof
        MySegments(iSegment).Joint.Axes(1).SharedMasterDof = axis2MasterDof
        MySegments(iSegment).Joint.Axes(2).SharedMasterDof = axis3MasterDof
        Solver_SetSegment_Preview(iSegment, MySegments(iSegment))
    End Sub

    ''' <summary>
    ''' The [Snap to] widget allows for a fast way for the user to set the
    ''' axis in a predifined direction.  Note that this predefined direction
    ''' can be changed as the program is using the solver, but that when the
    ''' [Solver Config] form is loaded, the directions in world space are 
    ''' defined.
    ''' </summary>
	''' <remarks>
    ''' Note that when this routine is hit the focus in in the combo box
    ''' and so the main display doen not highlight, so change the focus so 
    ''' that what is selected highlights
    ''' </remarks>
	
    Private Sub _SnapToCombo_0_DropDownClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _SnapToCombo_2.DropDownClosed, _SnapToCombo_1.DropDownClosed, _SnapToCombo_0.DropDownClosed
        Me.Focus()
        UpdateSnapValues()
    End Sub

    Private Sub JointEditorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Overrides Function EditsDataType(ByVal iDataType As Integer) As Boolean
        Return iDataType = 4
    End Function
End Class
