Module SolverUtils

    ''' <summary>
    ''' Exactly the four SHARED joint types count as shared.
    ''' </summary>
    Public Function JointType_IsShared(ByVal iJointType As DataTypes.SOLVER_JOINTTYPE) As Boolean
        Select Case (iJointType)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE
                Return True

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
                Return True

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL
                Return True

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSLIDER
                Return True

            Case Else
                Return False
        End Select


    End Function

    ' Returns the number of degrees of freedom of the joint type, zero otherwise.
    Public Function JointType_NumberOfAxes(ByVal iJointType As DataTypes.SOLVER_JOINTTYPE) As Integer
        ' SOLVER_6DOF is counted as 3 axes, not 6. Each shared type has the same count as its
        ' unshared counterpart.
        Select Case (iJointType)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL
                Return 3

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_GIMBAL
                Return 3

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_6DOF
                Return 3

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_UNIVERSAL
                Return 2

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_HINGE
                Return 1

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SLIDER
                Return 1

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE, DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSLIDER
                Return 1

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL
                Return 2

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
                Return 3

            Case Else
                Return 0

        End Select
    End Function


    ' Returns true if the frame of reference for the joint is permitted to be edited.
    Public Function JointType_EditableAxes(ByVal iJointType As DataTypes.SOLVER_JOINTTYPE) As Boolean
        ' Only the spherical types have a frame that cannot be edited.
        Select Case (iJointType)
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL
                Return False

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
                Return False

            Case Else
                Return True

        End Select


    End Function

    ' Checks if a shared joint in iSlaveJointType can be slaved to iMasterJointType.
    Public Function JointType_CheckMasterSlave(ByVal iSlaveJointType As DataTypes.SOLVER_JOINTTYPE, ByVal iMasterJointType As DataTypes.SOLVER_JOINTTYPE) As Boolean

        ' These conditions describe an allowed master/slave relationship:

        If Not JointType_IsShared(iSlaveJointType) Then
            ' slave is not a shared joint.
            Return False
        End If

        ' The master must be a non-shared joint.
        If JointType_IsShared(iMasterJointType) Then
            ' Master is already slaved to another shared joint.
            Return False
        End If

        ' The shared joint being used as a slave should have fewer or the same number of axes
        ' as the one being selected as the master.
        Dim iNumSlaveDoF As Integer = JointType_NumberOfAxes(iSlaveJointType)
        Dim iNumMasterDoF As Integer = JointType_NumberOfAxes(iMasterJointType)
        ' For example, SHAREDHINGE (1 axis) may be slaved to UNIVERSAL (2 axes), but
        ' SHAREDSPHERICAL (3 axes) may not be slaved to HINGE (1 axis). A master type with 0 axes
        ' always fails.
        Return iNumSlaveDoF <= iNumMasterDoF AndAlso (iNumSlaveDoF > 0)

    End Function

    Public Function JointType_GetFreed(ByVal iJointType As DataTypes.SOLVER_JOINTTYPE) As DataTypes.SOLVER_JOINTTYPE
        ' Return the freed version of a shared joint.
        ' Freed versions of non-shared joints are the same joint.
        Select Case iJointType
            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDHINGE
                Return DataTypes.SOLVER_JOINTTYPE.SOLVER_HINGE

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDUNIVERSAL
                Return DataTypes.SOLVER_JOINTTYPE.SOLVER_UNIVERSAL

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSPHERICAL
                Return DataTypes.SOLVER_JOINTTYPE.SOLVER_SPHERICAL

            Case DataTypes.SOLVER_JOINTTYPE.SOLVER_SHAREDSLIDER
                Return DataTypes.SOLVER_JOINTTYPE.SOLVER_SLIDER

            Case Else
                Return iJointType

        End Select
    End Function

    Public Function SolverSegment_GetName(ByVal iJoint As Integer) As String
        Dim name As New System.Text.StringBuilder(128)
        Skeleton_GetSegmentName(iJoint, name)
        Return name.ToString
    End Function


End Module
