Option Compare Text

''' <summary>
''' Summary: holds the glove's properties
''' </summary>
''' <remarks></remarks>
Class Cyberglove
    Inherits MocapDevice

    Private m_bRightHanded As Boolean
    Public Shared TYPE_NAME As String = "Cybergloves"


    ''' <summary>
    ''' Returns True only when the device type name from the dll equals TYPE_NAME. Option Compare
    ''' Text makes this comparison case-insensitive.
    ''' </summary>
    Public Shared Shadows Function DeviceIsGlove(ByVal ID As Integer) As Boolean
        'make string buffer to pass to the dll
        Dim sbTypeName As New System.Text.StringBuilder(256)
        MocapDevices_GetDeviceTypeName(ID, sbTypeName)

        If sbTypeName.ToString = TYPE_NAME Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Refreshes the GloveDevice for the first time after it is initialized or it could be used to 
    ''' refresh it with changes from the API side after the initializtion. The software tries to get
    ''' the GloveDevice's right handed property and its markerset from the API and set them up in the class
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub Refresh()

        MyBase.Refresh()

        'make string buffer to pass to the dll
        Dim sbRightHanded As New System.Text.StringBuilder(256)
        'Variable to Get  the glove's Class property Right Handed
        Dim bFirstTimeFailure As Boolean
        ' The return value is not checked. If the buffer comes back empty, rhs is "" and the glove
        ' is treated as left-handed.
        bFirstTimeFailure = MocapDevices_GetProperty(GetID, "RIGHT_HANDED", sbRightHanded)
        Dim rhs As String
        rhs = sbRightHanded.ToString
        ' Writing the current markerset back through the MarkerSet setter reruns the assignment.
        ' This reloads the model, calibration and mapping from the markerset's file and rebinds
        ' both sides.
        Dim mycopy As LiveMarkerSetDef
        mycopy = MarkerSet
        MarkerSet = mycopy


        ' Only "TRUE", in any letter case, gives True. Any other text, including an empty string,
        ' gives False.
        If UCase(rhs) = "TRUE" Then
            m_bRightHanded = True
        Else
            m_bRightHanded = False
        End If

    End Sub
    ''' <summary>
    ''' Call the parent's class constructor
    ''' </summary>
    ''' <param name="sName"></param>
    ''' <param name="sType"></param>
    ''' <remarks></remarks>
    Sub New(ByVal sName As String, ByVal sType As String)

        MyBase.New(sName, sType)
        ' Refresh runs before ConfigProps, so the property values come from the API before the
        ' editor order is set.
        Refresh()
        ConfigProps()

    End Sub
    ''' <summary>
    ''' Call the parent's class constructor
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Sub New(ByVal ID As Integer)

        MyBase.New(ID)
        MarkerSet = Nothing
        ' Type is checked after the base constructor and before Refresh. A device of another type
        ' throws, and nothing is loaded for it.
        If Type <> TYPE_NAME Then
            Throw New System.Exception( _
                "Could not create a Cyberglove object for device " & ID _
                & ", it is a " & Type)
        End If

        Refresh()
        ConfigProps()

    End Sub

    ''' <summary>
    ''' Set the Show order of the parameters for the GloveDevice class in the property editor
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigProps()
        'Specify the properties order, in the order I want them
        Me.SetPropertyOrder(New String() {"Name", "Connected", "Enabled", "Calibrated", "MarkerSet", "RootNodeX", "RootNodeY", "RootNodeZ"})
    End Sub 'ConfigProps
    ''' <summary>
    ''' Get/Set the GloveDevice's Root Node's X location by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RootNodeX() As Double
        Get
            ' d(2) declares three elements, indexes 0 to 2, holding X, Y and Z.
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            Return d(0)
        End Get
        Set(ByVal value As Double)
            Dim d(2) As Double
            ' All three axes are read first, so only X changes. For example, offset (1, 2, 3) with
            ' X set to 7 is written back as (7, 2, 3).
            MocapDevices_GetRootNodeOffset(GetID(), d)
            d(0) = value
            MocapDevices_SetRootNodeOffset(GetID(), d)
        End Set
    End Property
    ''' <summary>
    ''' Get/Set the GloveDevice's Root Node's Y location by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RootNodeY() As Double
        Get
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            Return d(1)
        End Get
        Set(ByVal value As Double)
            Dim d(2) As Double
            ' Reads the full offset first, so setting Y keeps X and Z.
            MocapDevices_GetRootNodeOffset(GetID(), d)
            d(1) = value
            MocapDevices_SetRootNodeOffset(GetID(), d)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's Root Node's Z location by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RootNodeZ() As Double
        Get
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            Return d(2)
        End Get
        Set(ByVal value As Double)
            Dim d(2) As Double
            ' Reads the full offset first, so setting Z keeps X and Y.
            MocapDevices_GetRootNodeOffset(GetID(), d)
            d(2) = value
            MocapDevices_SetRootNodeOffset(GetID(), d)
        End Set
    End Property
    ''' <summary>
    ''' Get/Set the GloveDevice's markerset by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.TypeConverterAttribute(GetType(MarkerSetDefConverter))> _
    Public Shadows Property MarkerSet() As LiveMarkerSetDef

        Get
            Dim iMarkersetIndex As Integer
            ' A negative index means no markerset is assigned. The getter then returns a
            ' LiveMarkerSetDef with index -1, never Nothing.
            iMarkersetIndex = MocapDevices_GetMarkersetAssignedToDevice(GetID(), False)

            If iMarkersetIndex >= 0 Then
                Return New LiveMarkerSetDef(iMarkersetIndex)
            End If

            Return New LiveMarkerSetDef(-1)
        End Get

        'Setter, it sets the GloveDevice's properties
        Set(ByVal value As LiveMarkerSetDef)
            Dim num_dofs As Integer
            Dim num_sensors As Integer
            Dim bDisplayChange As Boolean = False
            Dim BVHfilename As New System.Text.StringBuilder(MAX_PATH)

            ' A Nothing value skips every branch, so no API call is made and the panel is not
            ' refreshed.
            If Not value Is Nothing Then
                ' The "NONE" comparison ignores case because of Option Compare Text.
                If value.Name <> "NONE" Then
                    MarkerSet_GetFilename(value.GetIndex, BVHfilename)


                    'check if the markerset is assigned to an ID, if yes, get that ID
                    Dim iNewMarkerset = MarkerSet_GetAssignedGloveID(value.GetIndex)

                    'check if the glove is alreay assigned to the new markerset, if yes, 
                    'UN-assign the new markerset from the glove and remove the glove from the old markerset
                    Dim iMarkersetAlreadyAssignedToDevice As Integer
                    iMarkersetAlreadyAssignedToDevice = MocapDevices_GetMarkersetAssignedToDevice(GetID(), False)

                    ' If the glove holds a different markerset, that markerset's glove binding is
                    ' cleared before the new one is bound. Reassigning the same markerset keeps
                    ' its binding.
                    If (iMarkersetAlreadyAssignedToDevice >= 0) And (iMarkersetAlreadyAssignedToDevice <> value.GetIndex()) Then
                        MarkerSet_AssignToTalonGlove(iMarkersetAlreadyAssignedToDevice, (-1), 0, 0)
                    End If


                    'If the desired markerset is already assigned to a device, remove the 
                    'binding from the other markerset
                    If (iNewMarkerset <> GetID()) And (iNewMarkerset <> (-1)) Then

                        'remove the markerset marking for the glove
                        MarkerSet_AssignToTalonGlove(value.GetIndex(), (-1), 0, 0)

                        'remove the glove assignemnt for the markerset
                        MocapDevices_AssignDeviceToMarkerset(iNewMarkerset, (-1))
                        bDisplayChange = True
                    End If

                    ' An empty file name means there is no model to load. The glove is then
                    ' unassigned from any markerset.
                    If BVHfilename.Length > 0 Then
                        ' Calibration, mapping and binding happen only when LoadModel returns
                        ' nonzero. Otherwise the glove stays unbound from the new markerset.
                        If MocapDevices_LoadModel(GetID(), BVHfilename) <> 0 Then
                            MocapDevices_LoadCalibration(GetID(), BVHfilename)

                            MocapDevices_LoadMapping(GetID(), BVHfilename)

                            ' The DOF and segment counts are read after the new model loads, so
                            ' they describe that model.
                            num_dofs = MocapDevices_GetGloveDofCount(GetID())
                            num_sensors = MocapDevices_GetGloveModelSegmentCount(GetID())

                            ' The binding is recorded on both sides: device to markerset, and
                            ' markerset to glove with its counts.
                            MocapDevices_AssignDeviceToMarkerset(GetID(), value.GetIndex())
                            MarkerSet_AssignToTalonGlove(value.GetIndex(), GetID(), num_dofs, num_sensors)
                        End If

                    Else
                        MocapDevices_AssignDeviceToMarkerset(GetID(), (-1))
                    End If
                Else


                    Dim iNewMarkerset As Integer
                    iNewMarkerset = MocapDevices_GetMarkersetAssignedToDevice(GetID(), False)
                    ' BVHfilename is still empty here, because MarkerSet_GetFilename only runs for
                    ' named markersets.
                    Call MocapDevices_LoadModel(GetID(), BVHfilename)
                    MocapDevices_AssignDeviceToMarkerset(GetID(), value.GetIndex())
                    MarkerSet_AssignToTalonGlove(value.GetIndex(), iNewMarkerset, 0, 0)
                End If

            End If

            ' The panel is refreshed only when another glove's binding was removed.
            If bDisplayChange = True Then
                MainForm.ctlDevicesPanel.RefreshMe()
            End If

        End Set
    End Property

    
End Class


''' <summary>
''' Summary: holds the glove's properties
''' </summary>
''' <remarks></remarks>
Class ShapehandGlove
    Inherits MocapDevice

    Private m_bRightHanded As Boolean
    Private m_bEnabled As Boolean
    Public Shared TYPE_NAME As String = "Shapehand Gloves"


    Public Shared Shadows Function DeviceIsGlove(ByVal ID As Integer) As Boolean
        'make string buffer to pass to the dll
        Dim sbTypeName As New System.Text.StringBuilder(256)
        MocapDevices_GetDeviceTypeName(ID, sbTypeName)

        If sbTypeName.ToString = TYPE_NAME Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Refreshes the GloveDevice for the first time after it is initialized or it could be used to 
    ''' refresh it with changes from the API side after the initializtion. The software tries to get
    ''' the GloveDevice's name, right handed, enabled and its markersets from the API and set them up in the class
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub Refresh()

        MyBase.Refresh()

        'make string buffer to pass to the dll
        Dim sbRightHanded As New System.Text.StringBuilder(256)

        'Variable to Get the GloveDevice's Enabled property
        m_bEnabled = MocapDevices_IsEnabled(GetID()) 'Get the Device EnabledStatus
        'Variable to Get  the glove's Class property Right Handed
        Dim bFirstTimeFailure As Boolean
        bFirstTimeFailure = MocapDevices_GetProperty(GetID(), "RIGHT_HANDED", sbRightHanded)
        Dim rhs As String 'variable which handles the glove's right handed property while manipulating
        rhs = sbRightHanded.ToString
        'Variable to Get/Set the Glove's Name
        Dim sDeviceName As New System.Text.StringBuilder(256)
        ' The name from the API replaces m_szName on every Refresh.
        bFirstTimeFailure = MocapDevices_GetDeviceName(GetID(), sDeviceName) 'Get the GloveDevice's name by calling the API
        m_szName = sDeviceName.ToString()

        Dim mycopy As LiveMarkerSetDef
        mycopy = MarkerSet
        MarkerSet = mycopy


        If UCase(rhs) = "TRUE" Then
            m_bRightHanded = True
        Else
            m_bRightHanded = False
        End If

    End Sub

    ''' <summary>
    ''' Get/Set the ability of the GloveDevice to be used by the application by calling the API
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property Enabled() As Boolean
        Get
            ' The getter always asks the API and counts only a result of 1 as enabled.
            Return (MocapDevices_IsEnabled(GetID()) = 1)
        End Get
        Set(ByVal b As Boolean)
            ' A value equal to the cached state makes no API call, even if the device changed
            ' since the last Refresh.
            If b <> m_bEnabled Then
                MocapDevices_Enable(GetID(), b)
                ' Refresh updates the cache and also rewrites the markerset binding.
                Refresh()
            End If
        End Set
    End Property

    
    ''' <summary>
    ''' Call the parent's class constructor
    ''' </summary>
    ''' <param name="sName"></param>
    ''' <param name="sType"></param>
    ''' <remarks></remarks>
    Sub New(ByVal sName As String, ByVal sType As String)

        MyBase.New(sName, sType)
        Refresh()
        ConfigProps()

    End Sub

    ''' <summary>
    ''' Call the parent's class constructor
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Sub New(ByVal ID As Integer)

        MyBase.New(ID)
        MarkerSet = Nothing
        If Type <> TYPE_NAME Then
            Throw New System.Exception( _
                "Could not create a Shapehand Glove object for device " & ID _
                & ", it is a " & Type)
        End If

        Refresh()
        ConfigProps()

    End Sub

    ''' <summary>
    ''' Set the Show order of the parameters for the GloveDevice class in the property editor
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigProps()
        'Specify the properties order, in the order I want them
        Me.SetPropertyOrder(New String() {"Name", "Connected", "Enabled", "RightHanded", "MarkerSet", "RootNodeX", "RootNodeY", "RootNodeZ"})
    End Sub 'ConfigProps
    ''' <summary>
    ''' Get the GloveDevice's Right Handed Property
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property RightHanded() As Boolean
        Get
            Return m_bRightHanded
        End Get
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's Root Node's X location by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RootNodeX() As Double
        Get
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            Return d(0)
        End Get
        Set(ByVal value As Double)
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            d(0) = value
            MocapDevices_SetRootNodeOffset(GetID(), d)
        End Set
    End Property
    ''' <summary>
    ''' Get/Set the GloveDevice's Root Node's Y location by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RootNodeY() As Double
        Get
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            Return d(1)
        End Get
        Set(ByVal value As Double)
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            d(1) = value
            MocapDevices_SetRootNodeOffset(GetID(), d)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's Root Node's Z location by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    Public Property RootNodeZ() As Double
        Get
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            Return d(2)
        End Get
        Set(ByVal value As Double)
            Dim d(2) As Double
            MocapDevices_GetRootNodeOffset(GetID(), d)
            d(2) = value
            MocapDevices_SetRootNodeOffset(GetID(), d)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's markerset by calling the API
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.TypeConverterAttribute(GetType(MarkerSetDefConverter))> _
    Public Shadows Property MarkerSet() As LiveMarkerSetDef

        Get
            Dim iMarkersetIndex As Integer
            iMarkersetIndex = MocapDevices_GetMarkersetAssignedToDevice(GetID(), False)

            If iMarkersetIndex >= 0 Then
                Return New LiveMarkerSetDef(iMarkersetIndex)
            End If

            Return New LiveMarkerSetDef(-1)
        End Get

        'Setter, it sets the GloveDevice's properties
        Set(ByVal value As LiveMarkerSetDef)
            Dim num_dofs As Integer
            Dim num_sensors As Integer
            Dim bDisplayChange As Boolean = False
            Dim BVHfilename As New System.Text.StringBuilder(MAX_PATH)

            If Not value Is Nothing Then

                'check if the markerset is assigned to an ID, if yes, get that ID
                Dim iNewMarkerset = MarkerSet_GetAssignedGloveID(value.GetIndex)

                'check if the glove is alreay assigned to the new markerset, if yes, 
                'UN-assign the new markerset from the glove and remove the glove from the old markerset
                If value.Name <> "NONE" And value.Name <> "" Then

                    MarkerSet_GetFilename(value.GetIndex, BVHfilename)

                    Dim iMarkersetAlreadyAssignedToDevice As Integer
                    iMarkersetAlreadyAssignedToDevice = MocapDevices_GetMarkersetAssignedToDevice(GetID(), False)

                    If (iMarkersetAlreadyAssignedToDevice >= 0) And (iMarkersetAlreadyAssignedToDevice <> value.GetIndex()) Then
                        MarkerSet_AssignToTalonGlove(iMarkersetAlreadyAssignedToDevice, (-1), 0, 0)
                    End If

                    'If the desired markerset is already assigned to a device, remove the 
                    'binding from the other markerset
                    If (iNewMarkerset <> GetID()) And (iNewMarkerset <> (-1)) And (iNewMarkerset < 255) Then

                        'remove the markerset marking for the glove
                        MarkerSet_AssignToTalonGlove(value.GetIndex(), (-1), 0, 0)

                        'remove the glove assignemnt for the markerset
                        MocapDevices_AssignDeviceToMarkerset(iNewMarkerset, (-1))
                        bDisplayChange = True
                    End If

                    ' An empty file name unassigns the glove instead of loading a model.
                    If BVHfilename.Length > 0 Then
                        ' The later steps run only when LoadModel returns nonzero.
                        If MocapDevices_LoadModel(GetID(), BVHfilename) <> 0 Then
                            MocapDevices_LoadCalibration(GetID(), BVHfilename)

                            MocapDevices_LoadMapping(GetID(), BVHfilename)

                            num_dofs = MocapDevices_GetGloveDofCount(GetID())
                            num_sensors = MocapDevices_GetGloveModelSegmentCount(GetID())

                            MocapDevices_AssignDeviceToMarkerset(GetID(), value.GetIndex())
                            MarkerSet_AssignToTalonGlove(value.GetIndex(), GetID(), num_dofs, num_sensors)
                        End If
                    Else
                        MocapDevices_AssignDeviceToMarkerset(GetID(), (-1))
                    End If
                Else
                    ' The same 255 bound applies here. At or above it, the whole branch is skipped
                    ' and the panel is not refreshed.
                    If iNewMarkerset < 255 Then
                        Dim iAssignedMarkerset As Integer
                        iAssignedMarkerset = MocapDevices_GetMarkersetAssignedToDevice(GetID(), False)
                        ' BVHfilename is empty in this branch, because the file name is only
                        ' fetched for named markersets.
                        Call MocapDevices_LoadModel(GetID(), BVHfilename)
                        MocapDevices_AssignDeviceToMarkerset(GetID(), value.GetIndex())
                        MarkerSet_AssignToTalonGlove(value.GetIndex(), iAssignedMarkerset, 0, 0)
                        bDisplayChange = True
                        ' The enabled cache is re-read after the reload, so the Enabled setter
                        ' compares against the current state.
                        m_bEnabled = (MocapDevices_IsEnabled(GetID()) = 1)
                    End If

                End If
            End If

            If bDisplayChange = True Then
                MainForm.ctlDevicesPanel.RefreshMe()
            End If

        End Set
    End Property

    
End Class


''' <summary>
''' Summary: This class holds the Dof's properties for the GloveDevice
''' </summary>
''' <remarks></remarks>
Class GloveModelDof
    Inherits OrderedPropertyTypeDescriptor
    Private m_iGloveID As Integer
    Private m_iDof As Integer

    ''' <summary>
    ''' Each instance addresses one (glove, DOF) pair. No values are cached, and every property read
    ''' or write goes to the API.
    ''' </summary>
    Sub New(ByVal iGloveDeviceID As Integer, ByVal iDof As Integer)
        m_iGloveID = iGloveDeviceID
        m_iDof = iDof
        ' The order names must match this class's property names.
        Me.SetPropertyOrder(New String() {"Name", "GloveSensor", "CalOffset", "CalScale", "ValueAtCalMin", "ValueAtCalMax"})
    End Sub

    Public ReadOnly Property Name() As String
        Get
            'Get the Name of the GloveDevice's Dof
            Dim sbDofName As New System.Text.StringBuilder(256)
            MocapDevices_GetSkeletonDofName(m_iGloveID, m_iDof, sbDofName)
            Return sbDofName.ToString
        End Get
    End Property


    ''' <summary>
    ''' Get/Set the GloveDevice's Dof's Sensor by calling the API (calls the CybergloveSensorTypeConverter)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.TypeConverterAttribute(GetType(CybergloveSensorTypeConverter))> _
    Property GloveSensor() As GloveSensor
        Get
            Dim iFinger As Integer
            Dim iSensor As Integer
            MocapDevices_GetGloveSensorAssignedToModelDof(m_iGloveID, m_iDof, iSensor, iFinger)
            Return New GloveSensor(m_iGloveID, iSensor, iFinger)
        End Get
        Set(ByVal value As GloveSensor)
            MocapDevices_AssignGloveSensorToModelDof(m_iGloveID, m_iDof, value.Finger, value.Sensor)
        End Set
    End Property
    ''' <summary>
    ''' Get/Set the GloveDevice's Dof's Calibration Offset by calling the API
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property CalOffset() As Double
        Get
            Dim d As Double = 0
            MocapDevices_GetModelDofCalOffset(m_iGloveID, m_iDof, d)
            Return d
        End Get
        Set(ByVal d As Double)
            MocapDevices_SetModelDofCalOffset(m_iGloveID, m_iDof, d)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's Dof's Calibration Scale by calling the API
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property CalScale() As Double
        Get
            Dim d As Double = 0
            MocapDevices_GetModelDofCalScale(m_iGloveID, m_iDof, d)
            Return d
        End Get
        Set(ByVal d As Double)
            MocapDevices_SetModelDofCalScale(m_iGloveID, m_iDof, d)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's Dof's Value At Calibration Minimum by calling the API
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property ValueAtCalMin() As Double
        Get
            Dim d As Double
            MocapDevices_GetModelDofValueAtCalMin(m_iGloveID, m_iDof, d)
            Return d
        End Get
        Set(ByVal d As Double)
            MocapDevices_SetModelDofValueAtCalMin(m_iGloveID, m_iDof, d)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the GloveDevice's Dof's Value At Calibration Maximum by calling the API
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property ValueAtCalMax() As Double
        Get
            Dim d As Double
            MocapDevices_GetModelDofValueAtCalMax(m_iGloveID, m_iDof, d)
            Return d
        End Get
        Set(ByVal d As Double)
            MocapDevices_SetModelDofValueAtCalMax(m_iGloveID, m_iDof, d)
        End Set
    End Property
End Class

Class GloveSensor
    Inherits OrderedPropertyTypeDescriptor
    Private m_iGlove As Integer
    Private m_iFinger As Integer
    Private m_iSensor As Integer

    ''' <summary>
    ''' A sensor is identified by glove ID, finger and sensor index. These are fixed once
    ''' constructed.
    ''' </summary>
    Public Sub New(ByVal iDeviceID As Integer, ByVal iFinger As Integer, ByVal iSensor As Integer)
        m_iGlove = iDeviceID
        m_iFinger = iFinger
        m_iSensor = iSensor

        Me.SetPropertyOrder(New String() {"Name", "Glove", "Finger", "Sensor"})

    End Sub

    Public ReadOnly Property Name() As String
        Get
            'Get the sendor's given name
            Dim sbSensorName As New System.Text.StringBuilder(256)
            ' The name is fetched from the API on every read, including every ToString call.
            MocapDevices_GetSensorName(m_iGlove, m_iFinger, m_iSensor, sbSensorName)
            Return sbSensorName.ToString
        End Get
    End Property
    ''' <summary>
    ''' Get the GloveDevice's sensor's Glove ID 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Glove() As Integer
        Get
            Return m_iGlove
        End Get
    End Property
    ''' <summary>
    ''' Get the GloveDevice's sensor's Finger
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Finger() As Integer
        Get
            Return m_iFinger
        End Get
    End Property
    ''' <summary>
    ''' Get the GloveDevice's sensor's Sensor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Sensor() As Integer
        Get
            Return m_iSensor
        End Get
    End Property

    ''' <summary>
    ''' Get the GloveDevice's sensor's Name
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Returns the API sensor name, so the property editor dropdown shows that name, not the
        ' type name.
        Return Name
    End Function

End Class


Class CybergloveSensorTypeConverter
    Inherits StandardValuesTypeConverter(Of GloveSensor)

    ''' <summary>
    ''' These fields are Shared, so one working glove applies to all converter instances.
    ''' SetWorkingGlove must run before GenerateValuesList. Otherwise m_glove is Nothing and GetID
    ''' throws NullReferenceException.
    ''' </summary>
    Private Shared m_glove As MocapDevice
    Private Shared m_nFingers As Integer = 5
    ''' <summary>
    ''' Holds one entry per finger and must have m_nFingers elements. 3+3+2+3+3 gives 14 sensors,
    ''' with finger 2 having only two.
    ''' </summary>
    Private Shared m_nSensorsPerFinger() As Integer = New Integer() {3, 3, 2, 3, 3}
    ''' <summary>
    ''' Release all the old sensor pointers
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_List.Clear()
    End Sub
    ''' <summary>
    ''' Save the pointer to the glove that the sensors object is from
    ''' </summary>
    ''' <param name="glove"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetWorkingGlove(ByVal glove As MocapDevice)
        ' A glove of any other type leaves the previous working glove in place.
        If TypeOf glove Is Cyberglove Then
            m_glove = CType(glove, Cyberglove)
        ElseIf TypeOf glove Is ShapehandGlove Then
            m_glove = CType(glove, ShapehandGlove)
        End If

    End Sub
    ''' <summary>
    ''' Loop through the fingers, and create sensor for every finger that we really have
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub GenerateValuesList()
        m_List.Clear()
        ' Sensors are listed finger by finger. For example, list index 6 is finger 2, sensor 0.
        For iFinger As Integer = 0 To m_nFingers - 1
            Dim nNumSensors As Integer = m_nSensorsPerFinger(iFinger)
            For iSensor As Integer = 0 To nNumSensors - 1
                m_List.Add(New GloveSensor(m_glove.GetID(), iFinger, iSensor))
            Next
        Next

        ' With the fixed table, the count is always 14, so the default is finger 0, sensor 0.
        If m_List.Count > 0 Then
            m_defaultItem = m_List.Item(0)
        Else
            m_defaultItem = Nothing
        End If


    End Sub 'GenerateValuesList


End Class 'CybergloveSensorTypeConverter


Class RefAudioManager

    Public Items() As AudioListItem

    Public Sub New()
        ' ReDim to -1 makes an empty array, not Nothing, so Items.Length is 0 and loops over it
        ' run zero times.
        ReDim Items(-1)
    End Sub

    Public Sub RefreshMe()

    End Sub
    Public Sub ClearItems()
        ReDim Items(-1)
    End Sub 'ClearItems
    Public Sub AddItem(ByVal ItemName As String, Optional ByRef ItemTag As Object = Nothing)
        ' Each add grows the array by one and copies it. For example, with Length 2, ReDim
        ' Preserve Items(2) gives indexes 0 to 2, and the new item goes at index 2.
        ReDim Preserve Items(Items.Length)

        Items(Items.Length - 1).sName = ItemName
        Items(Items.Length - 1).Tag = ItemTag
    End Sub 'AddItem


End Class

Partial Class RefAudioManagerEditor
    Inherits MyUserControl

    Dim MyManager As RefAudioManager

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub RefreshMe()
        Dim i As Integer
        Dim iSel As Integer = (-1)
        Dim sName As New System.Text.StringBuilder(1024)
        ' The current capture device name is read first so the matching entry can be preselected.
        ViewVideo_GetAudioCaptureDeviceName(sName)
        ' The handler is detached while the list is rebuilt. Clearing and setting SelectedIndex
        ' then do not write a device name back to the API. It is reattached below.
        RemoveHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
        ' With Tag Nothing, the combo box is left untouched.
        If Not Tag Is Nothing Then
            ComboBox1.Items.Clear()
            If TypeOf Tag Is RefAudioManager Then
                MyManager = CType(Tag, RefAudioManager)
                For i = 0 To MyManager.Items.Length - 1
                    ' Each item's Tag must be an AudioCaptureDevice, or CType throws.
                    Dim Audio As AudioCaptureDevice = CType(MyManager.Items(i).Tag, AudioCaptureDevice)
                    ComboBox1.Items.Add(Audio.ToString)
                    ' Items are added in array order, so i is also the combo box index. The match
                    ' ignores case because of Option Compare Text.
                    If Audio.ToString = sName.ToString Then iSel = i
                Next i
            End If

            ' -1 clears the selection when the current device is not in the list or Tag is not a
            ' RefAudioManager.
            ComboBox1.SelectedIndex = iSel
        End If
        AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The displayed text is passed as the device name. It is the same Audio.ToString string
        ' used to build and match the list.
        ViewVideo_SetAudioCaptureDeviceName(ComboBox1.Text)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Clearing Tag first means a RefreshMe call before a new manager is set leaves the combo
        ' box unchanged.
        Tag = Nothing
        MainForm.ctlDevicesPanel.RefreshAudioList()
    End Sub
End Class


Class RefVideoManager
    Public Items() As VideoListItem

    Public Sub New()
        ReDim Items(-1)
    End Sub
    Public Sub ClearItems()
        ReDim Items(-1)
    End Sub 'ClearItems
    Public Sub AddItem(ByVal ItemName As String, Optional ByRef ItemTag As Object = Nothing)
        ReDim Preserve Items(Items.Length)

        Items(Items.Length - 1).sName = ItemName
        Items(Items.Length - 1).Tag = ItemTag
    End Sub 'AddItem
End Class
Partial Class RefVideoManagerEditor
    Inherits MyUserControl

    Dim MyManager As RefVideoManager

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub RefreshMe()
        ' Only stores the manager. This panel shows no list.
        If Not Tag Is Nothing Then
            If TypeOf Tag Is RefVideoManager Then
                MyManager = CType(Tag, RefVideoManager)
            End If
        End If

    End Sub
    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ' Tag is cleared before the devices panel rebuilds the video list.
        Tag = Nothing
        MainForm.ctlDevicesPanel.RefreshVideoList()
    End Sub
End Class
