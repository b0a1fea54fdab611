''' <summary>
''' Stands for one 3-Space sensor device held by the native library, addressed by the type string
''' "3SpaceSensor" and the zero-based m_Index. Each property get or set goes straight to
''' Device_GetProperty or Device_SetProperty under a named key, so nothing but the index is cached
''' here. m_Index starts at 0, so an object used before SetIndex queries the first device.
''' </summary>
Friend Class c3SpaceSensor
    Private m_strName As String = "3SpaceSensor-1"
    Public m_Index As Integer = 0
    Private m_iComPortNumber As Integer = 6

    Public Overrides Function ToString() As String
        Dim strName As String = Nothing
        ' Shows the library's current Name for this device, the same value the Name property
        ' returns.
        EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", m_Index, "Name", strName)
        Return strName
    End Function
    Public Sub SetIndex(ByVal index As Integer)
        m_Index = index
    End Sub
    Public Property SerialNumber As String
        Get
            Dim strSerialNumber As String = Nothing
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", m_Index, "SerialNumber", strSerialNumber)
            Return strSerialNumber
        End Get
        Set(ByVal value As String)
            EVaRT_dll_Declarations.Device_SetProperty("3SpaceSensor", m_Index, "SerialNumber", value)
        End Set
    End Property

    Public Property Name As String
        Get
            Dim strName As String = Nothing
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", m_Index, "Name", strName)
            Return strName
        End Get
        Set(ByVal value As String)
            EVaRT_dll_Declarations.Device_SetProperty("3SpaceSensor", m_Index, "Name", value)
        End Set
    End Property

    Public ReadOnly Property Index As Integer
        Get
            ' One-based for display, so m_Index 0 reads as 1.
            Return m_Index + 1
        End Get
    End Property

    Public Property LogicalID As Integer
        Get
            ' The value comes back as Object and goes through CInt. A numeric string such as "3"
            ' becomes 3, and Nothing becomes 0.
            Dim strLogicalID As Object = Nothing
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", m_Index, "LogicalID", strLogicalID)
            Return CInt(strLogicalID)
        End Get
        Set(ByVal value As Integer)
            EVaRT_dll_Declarations.Device_SetProperty("3SpaceSensor", m_Index, "LogicalID", value)
        End Set
    End Property

    Public ReadOnly Property Version As String
        Get
            Dim strVersion As String = Nothing
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", m_Index, "Version", strVersion)
            Return strVersion
        End Get
    End Property

    Public ReadOnly Property Address As Integer
        Get
            ' Converted the same way as LogicalID, so a missing value reads as 0.
            Dim strAddress As Object = Nothing
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", m_Index, "Address", strAddress)
            Return CInt(strAddress)
        End Get
    End Property

End Class
