Option Explicit On

Imports System.Security


Partial Module EVaRT_dll_Declarations

    Public g_bNewKinGraphs As Boolean = True


#Region "ASYNC devices"


    ''' <summary>
    ''' Members take implicit values from 0 in declaration order, so inserting or reordering one
    ''' renumbers those after it.
    ''' </summary>
    Public Enum AsyncDeviceRecvStatus
        Unbound
        NoData
        Warning
        Err
        Okay
    End Enum


    Public Enum AsyncDeviceType
        COMEncoder
        AMTIDigitalPlate
        KistlerDigitalController
        KistlerDigitalPlate
        ThreeSpaceSensorArray
        ThreeSpaceSensor
        TobiiEyeTracker
        DelsysTrignoBase
        DelsysTrignoSensor
        Async_DalriZoController
        Async_DalriZoPlate
        Async_NoraxonBase
        Async_NoraxonSensor
        Unknown
    End Enum


    ''' <summary>
    ''' Steps run from ZERO through decreasing, then increasing amounts, to INFINITY.
    ''' </summary>
    Public Enum eCondorFocusAdjustment
        ZERO
        DEC_100
        DEC_50
        DEC_10
        INC_10
        INC_50
        INC_100
        INFINITY
    End Enum


    Public Enum eCondorApertureAdjustment
        CLOSED
        DEC_10
        DEC_5
        DEC_1
        INC_1
        INC_5
        INC_10
        OPEN
    End Enum


#End Region


End Module
