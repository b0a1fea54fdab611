''' <summary>
''' Every call passes index -1 rather than a sensor index, unlike c3SpaceSensor.
''' </summary>
Friend Class c3SpaceSensor_Manager

    ''' <summary>
    ''' Holds any object a caller attaches; nothing in this class reads or writes it.
    ''' </summary>
    Public Tag As Object

    Public Property SerialNumber As String
        Get
            Dim strSerialNumber As String = Nothing
            ' The library is expected to fill strSerialNumber through the last argument; if it
            ' does not, the getter returns Nothing.
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", -1, "SerialNumber", strSerialNumber)
            Return strSerialNumber
        End Get
        Set(ByVal value As String)
            EVaRT_dll_Declarations.Device_SetProperty("3SpaceSensor", -1, "SerialNumber", value)
        End Set
    End Property

    Public Property ComPort As Integer
        Get
            Dim iCom As Object = Nothing
            ' The library key is "ComPortNumber", not the property name. The value is read as
            ' Object so that CInt can convert whatever type comes back.
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", -1, "ComPortNumber", iCom)
            ' If the library leaves the value as Nothing, CInt returns 0.
            Return CInt(iCom)
        End Get
        Set(ByVal value As Integer)
            EVaRT_dll_Declarations.Device_SetProperty("3SpaceSensor", -1, "ComPortNumber", value)
        End Set
    End Property

    Public ReadOnly Property Version As String
        Get
            Dim strVersion As String = Nothing
            ' Version has no setter, so it is only ever read from the library.
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", -1, "Version", strVersion)
            Return strVersion
        End Get
    End Property

    Public ReadOnly Property Address As Integer
        Get
            Dim strAddress As Object = Nothing
            EVaRT_dll_Declarations.Device_GetProperty("3SpaceSensor", -1, "Address", strAddress)
            ' As with ComPort, a value left as Nothing gives address 0.
            Return CInt(strAddress)
        End Get
    End Property
   
End Class
