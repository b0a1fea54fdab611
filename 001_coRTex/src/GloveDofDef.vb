''' <summary>
''' A dof definition for the glove dofs is simply a base dof def wrapper
''' </summary>
''' <remarks></remarks>
Friend Class GloveDofDef
    Inherits Def

    ''' <summary>
    ''' Only stores the indices. Nothing is read from the device here, so every property shows its
    ''' field default until GetValues succeeds.
    ''' </summary>
    Sub New(ByVal iMarkersetIndexIn As Integer, ByVal iDeviceIDIn As Integer, ByVal iDofIndexIn As Integer)
        ' Save off the markerset, device and dof indices
        iDeviceID = iDeviceIDIn
        iDofIndex = iDofIndexIn
        iMarkersetIndex = iMarkersetIndexIn

        ' Set the property order
        SetPropertyOrder(New String() {"Name", "SensorName", "CalOffset", "CalScale", "ValueAtCalMin", "ValueAtCalMax"})
    End Sub

    ''' <summary>
    ''' Refreshes the cached fields from the device. If the dof name lookup returns anything other
    ''' than 1, every field keeps its previous value.
    ''' </summary>
    Public Overloads Overrides Sub GetValues()
        Dim sbTemp As New System.Text.StringBuilder(255)

        ' Get the dof name
        Dim result As Integer = EVaRT_dll_Declarations.MocapDevices_GetSkeletonDofName(iDeviceID, iDofIndex, sbTemp)

        ' If we got a dof name, get the rest of the values
        If (result = 1) Then
            ' Save off the dof name
            sDofName = sbTemp.ToString()

            ' Get the rest of the values
            sbTemp.Remove(0, sbTemp.Length)

            ' Get the sensor name
            Dim iSensorIndex As Integer
            Dim iSubSensorIndex As Integer
            ' The sensor and sub-sensor indices start at 0 and are filled in by this call. They
            ' then select the sensor whose name and calibration range are read below.
            EVaRT_dll_Declarations.MocapDevices_GetGloveSensorAssignedToModelDof(iDeviceID, iDofIndex, iSensorIndex, iSubSensorIndex)
            EVaRT_dll_Declarations.MocapDevices_GetSensorName(iDeviceID, iSensorIndex, iSubSensorIndex, sbTemp)
            sSensorName = sbTemp.ToString()
            sbTemp.Remove(0, sbTemp.Length)

            ' Save off the cal max and min
            dCalMin = EVaRT_dll_Declarations.MocapDevices_GetCalMin(iDeviceID, iSensorIndex, iSubSensorIndex)
            dCalMax = EVaRT_dll_Declarations.MocapDevices_GetCalMax(iDeviceID, iSensorIndex, iSubSensorIndex)

            ' set the cal offset
            EVaRT_dll_Declarations.MocapDevices_GetModelDofCalOffset(iDeviceID, iDofIndex, dCalOffset)

            ' Set the cal scale
            EVaRT_dll_Declarations.MocapDevices_GetModelDofCalScale(iDeviceID, iDofIndex, dCalScale)

            ' Set the value at cal max
            EVaRT_dll_Declarations.MocapDevices_GetModelDofValueAtCalMax(iDeviceID, iDofIndex, dValueAtMax)

            ' Set the value at cal min
            EVaRT_dll_Declarations.MocapDevices_GetModelDofValueAtCalMin(iDeviceID, iDofIndex, dValueAtMin)
        End If
    End Sub

    ''' <summary>
    ''' Empty until GetValues finds a dof name.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return sDofName
        End Get
    End Property

    ''' <summary>
    ''' Selection is kept only in this object and is never sent to the device.
    ''' </summary>
    Public Overrides Property Selected() As Boolean
        Get
            Return bSelected
        End Get
        Set(ByVal value As Boolean)
            bSelected = value
        End Set
    End Property

    ' Here are other properties
    ''' <summary>
    ''' Get the name of the sensor that contributes to this dof
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SensorName() As String
        Get
            Return sSensorName
        End Get
    End Property

    ''' <summary>
    ''' Get/Set the cal offset
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CalOffset() As Double
        Get
            Return dCalOffset
        End Get
        Set(ByVal value As Double)
            ' This setter and the other calibration setters update the cache and then write
            ' straight to the device. A grid edit takes effect at once, and values are passed on
            ' unchecked.
            dCalOffset = value
            EVaRT_dll_Declarations.MocapDevices_SetModelDofCalOffset(iDeviceID, iDofIndex, dCalOffset)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the cal scale control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CalScale() As Double
        Get
            Return dCalScale
        End Get
        Set(ByVal value As Double)
            dCalScale = value
            EVaRT_dll_Declarations.MocapDevices_SetModelDofCalScale(iDeviceID, iDofIndex, dCalScale)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the max of the calibration range in the dof
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ValueAtCalMax() As Double
        Get
            Return dValueAtMax
        End Get
        Set(ByVal value As Double)
            dValueAtMax = value
            EVaRT_dll_Declarations.MocapDevices_SetModelDofValueAtCalMax(iDeviceID, iDofIndex, dValueAtMax)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the min of the calibration range in the dof
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ValueAtCalMin() As Double
        Get
            Return dValueAtMin
        End Get
        Set(ByVal value As Double)
            dValueAtMin = value
            EVaRT_dll_Declarations.MocapDevices_SetModelDofValueAtCalMin(iDeviceID, iDofIndex, dValueAtMin)
        End Set
    End Property

    ' Here are some variables to cache this info
    Private sDofName As String = ""
    Private sSensorName As String = ""
    Private dCalOffset As Double = 0
    Private dCalScale As Double = 1
    Private dValueAtMin As Double = 0
    ''' <summary>
    ''' These defaults are what the grid shows before GetValues succeeds: offset 0, scale 1, and a
    ''' value range of 0 to 90.
    ''' </summary>
    Private dValueAtMax As Double = 90
    Private dCalMin As Double = 0
    Private dCalMax As Double = 0
    Private bSelected As Boolean = False
    ' Get the mocap device id
    Private iDeviceID As Integer = -1
    Private iDofIndex As Integer = -1
    Private iMarkersetIndex As Integer = -1

#Region "abstract functions from Def"
    ''' <summary>
    ''' TypeId and IsType both use kGloveDof, so the two type checks always agree.
    ''' </summary>
    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return EditorTypes.kGloveDof
        End Get
    End Property
    Public Overrides Function IsType(ByVal iType As Integer) As Boolean
        Return (iType = EditorTypes.kGloveDof)
    End Function
#End Region
End Class
