''' <summary>
''' Wraps one motion-capture device by its integer ID, reading and changing it through the
''' MocapDevices_ functions. The ID constructor fetches type and name, throwing unless each call
''' returns 1, then Refresh caches the enabled and connected flags; the name-and-type constructor
''' sets no ID, so it stays 0. Enabled, Connected and Name read the device live, while the Enabled
''' setter compares against the cached flag: locally managed devices are enabled directly and the
''' cache is updated, while others get a UDP packet and start the devices panel's refresh timer,
''' leaving the cache unchanged. Type is fixed at construction, and ToString shows the live name.
''' </summary>
Friend Class MocapDevice
    Inherits OrderedPropertyTypeDescriptor

    Public m_szName As String ' Name of device (ex. CyGlove #1)
    Private m_szType As String ' Type of glove (ex. CyberGlove, Accelerometer, etc)
    Private m_iCaptureRate As Integer ' unused currently
    Private m_lID As Integer ' Unique ID
    Private m_bEnabled As Boolean ' Whether or not this device is currently enabled/disabled
    Private m_bConnected As Boolean ' Whether or not this device is currently connected/disconnected


    Sub New(ByVal sName As String, ByVal sType As String)
        Me.m_szName = sName
        Me.m_szType = sType
        ' Set the default device info/data member values
        Me.m_iCaptureRate = 30
    End Sub

    Sub New(ByVal ID As Integer)
        ' Regular constructor - only takes an ID
        Dim lError As Integer
        Dim szStore As New System.Text.StringBuilder(256)

        ' First get the type
        Me.m_lID = ID

        lError = MocapDevices_GetDeviceTypeName(Me.m_lID, szStore)
        If Not lError = 1 Then
            Throw New Exception("Error getting device type for ID " & Me.m_lID)
        End If
        Me.m_szType = szStore.ToString()

        ' Now get the name
        lError = MocapDevices_GetDeviceName(Me.m_lID, szStore)
        If Not lError = 1 Then
            Throw New Exception("Error getting device name for ID " & Me.m_lID)
        End If
        Me.m_szName = szStore.ToString()

        Me.Refresh()

    End Sub

    Public Function GetID() As Integer
        Return Me.m_lID
    End Function


    Public Sub SetID(ByVal lID As Integer)
        Me.m_lID = lID
    End Sub

    Public Sub Refresh()
        Dim bEnabled As Boolean
        bEnabled = (MocapDevices_IsEnabled(Me.GetID()) <> 0)
        Me.m_bEnabled = bEnabled

        Me.m_bConnected = (MocapDevices_IsConnected(Me.GetID()) <> 0)
    End Sub

    Public Overridable Property Enabled() As Boolean
        Get
            Return (MocapDevices_IsEnabled(Me.GetID()) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If ((Value <> Me.m_bEnabled)) Then
                If (MocapDevices_ManagedLocally(Me.GetID()) <> 0) Then
                    MocapDevices_Enable(Me.GetID(), Value)
                    Me.m_bEnabled = Value
                Else
                    SendEnableBroadcast(Me.GetID(), Value)
                    MainForm.ctlDevicesPanel.TimerRefresh.Start()

                End If
            End If


        End Set
    End Property ' Enabled

    Public ReadOnly Property Connected() As Boolean
        Get
            Return (MocapDevices_IsConnected(Me.GetID()) <> 0)
        End Get
    End Property ' Connected

    Public Property Name() As String
        Get
            Dim szName As New System.Text.StringBuilder(255)

            ' Get the current name
            MocapDevices_GetDeviceName(Me.GetID(), szName)

            Return szName.ToString()
        End Get
        Set(ByVal Value As String)
            Dim lError As Integer
            Dim szName As New System.Text.StringBuilder(255)
            szName.Insert(0, Value)
            lError = MocapDevices_SetDeviceName(Me.GetID(), szName)
        End Set
    End Property ' Name

    ReadOnly Property Type() As String
        Get
            Return m_szType
        End Get
    End Property

    Overrides Function ToString() As String
        Return Name
    End Function

End Class
