''' <summary>
''' Wraps one MQ16 device by the slot number in m_Index, reading and writing every live value
''' through MQ16_GetProperty and MQ16_SetProperty with a string key. Getters pass an Object that
''' starts as Nothing and return whatever the call leaves in it, converted to the property's type.
''' Channel setters push the value to the library first, then copy it into m_Enabled_C or
''' m_Enabled_T. Call SetIndex before use to aim an instance at any slot but 0.
''' </summary>
Friend Class MQ16_Device
    
    Private m_strName As String = "MQ16-1"  ' Fire-wire (IEEE-1394) board name [ 50 ...  MQ16_MAX_NAME_SIZE ] '
    ''' <summary>
    ''' Zero-based slot given as the first argument to every library call here. It is Public so
    ''' editors can pass it to MQ16_Remove. A new instance addresses slot 0 until SetIndex changes
    ''' it.
    ''' </summary>
    Public m_Index As Integer = 0 ' [ 0...  MQ16_MAX_DEVICES-1 ] '
    Private m_iComPortNumber As Integer = 6 ' Com port number { It appears that only one MQ16b-1 device can be active!}
    Private m_iBatteryChargePercent As Integer = 57 ' [ 0, 25, 50, 75, 100]% '
    Private m_strFirmWareVersion As String = "abc.def.ghi.003" ' 12 characters: 'abc.def.ghi.007' '

    ''' <summary>
    ''' Disabled is 0 and Enabled is 1 by default numbering. Setters send CInt(value), so the
    ''' library receives 0 or 1.
    ''' </summary>
    Enum eChannel
        Disabled
        Enabled
    End Enum
    ''' <summary>
    ''' Sixteen slots, indices 0 to 15, one per setter: C1 writes slot 0 and C16 writes slot 15.
    ''' Only setters fill it, so it holds the values last written through this instance, not values
    ''' read back from the device.
    ''' </summary>
    Dim m_Enabled_C(15) As eChannel
    ''' <summary>
    ''' Seven slots, indices 0 to 6. T1 to T4 write slots 0 to 3, and slots 4 to 6 keep their
    ''' default, Disabled.
    ''' </summary>
    Dim m_Enabled_T(6) As eChannel

    ''' <summary>
    ''' Returns the device's current name from the library, so lists that display this object show
    ''' that name rather than the class name. If the call leaves obj as Nothing, Nothing is
    ''' returned.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim obj As Object = Nothing
        MQ16_GetProperty(m_Index, "Name", obj)
        Return obj
    End Function
    ''' <summary>
    ''' Retargets this wrapper without any range check. The value goes straight into every later
    ''' library call.
    ''' </summary>
    Sub SetIndex(ByVal index As Integer)
        m_Index = index
    End Sub
    Public Property Name() As String
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "Name", obj)
            Return obj
        End Get
        Set(ByVal value As String)
            ' The name is written to the device through the library. No field here is updated.
            MQ16_SetProperty(m_Index, "Name", value)
        End Set
    End Property
    ''' <summary>
    ''' One-based for display: m_Index 0 gives 1 and m_Index 3 gives 4.
    ''' </summary>
    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index + 1
        End Get
    End Property
    Public ReadOnly Property Version() As String
        Get
            Dim obj As Object = Nothing

            MQ16_GetProperty(m_Index, "FirmwareVersion", obj)
            ' Converts explicitly with CType, where the other getters rely on implicit conversion
            ' of the returned Object.
            Return CType(obj, String)
        End Get
    End Property
    Public ReadOnly Property Battery() As Integer
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "BatteryChargePercent", obj)
            ' The Object is converted to Integer on return. A Nothing result gives 0.
            Return obj
        End Get
    End Property
    Public Property ComPort() As Integer
        Get
            Dim obj As Object = Nothing

            MQ16_GetProperty(m_Index, "ComPortNumber", obj)
            Return obj
        End Get
        Set(ByVal value As Integer)
            ' Written under the same "ComPortNumber" key that the getter reads, so a set followed
            ' by a get goes through the library both times.
            MQ16_SetProperty(m_Index, "ComPortNumber", value)
        End Set
    End Property

    ''' <summary>
    ''' C1 to C16 share one pattern: key "Cn" goes to the library, and the setter mirrors the value
    ''' into m_Enabled_C(n - 1). The getter always asks the library and never reads the array.
    ''' </summary>
    Public Property C1() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C1", obj)
            ' Converts the Object to eChannel: 0 gives Disabled and 1 gives Enabled. Any other
            ' integer passes through as an unnamed enum value without raising an error.
            Return obj
        End Get
        Set(ByVal value As eChannel)
            ' The library call comes before the array write, so if the call throws, slot 0 keeps
            ' its previous value.
            MQ16_SetProperty(m_Index, "C1", CInt(value))
            m_Enabled_C(0) = value
        End Set
    End Property
    Public Property C2() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C2", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C2", CInt(value))
            m_Enabled_C(1) = value
        End Set
    End Property
    Public Property C3() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C3", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C3", CInt(value))
            m_Enabled_C(2) = value
        End Set
    End Property
    Public Property C4() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C4", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C4", CInt(value))
            m_Enabled_C(3) = value
        End Set
    End Property
    Public Property C5() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C5", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C5", CInt(value))
            m_Enabled_C(4) = value
        End Set
    End Property
    Public Property C6() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C6", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C6", CInt(value))
            m_Enabled_C(5) = value
        End Set
    End Property
    Public Property C7() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C7", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C7", CInt(value))
            m_Enabled_C(6) = value
        End Set
    End Property
    Public Property C8() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C8", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C8", CInt(value))
            m_Enabled_C(7) = value
        End Set
    End Property
    Public Property C9() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C9", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C9", CInt(value))
            m_Enabled_C(8) = value
        End Set
    End Property
    Public Property C10() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C10", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C10", CInt(value))
            m_Enabled_C(9) = value
        End Set
    End Property
    Public Property C11() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C11", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C11", CInt(value))
            m_Enabled_C(10) = value
        End Set
    End Property
    Public Property C12() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C12", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C12", CInt(value))
            m_Enabled_C(11) = value
        End Set
    End Property
    Public Property C13() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C13", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C13", CInt(value))
            m_Enabled_C(12) = value
        End Set
    End Property
    Public Property C14() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C14", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C14", CInt(value))
            m_Enabled_C(13) = value
        End Set
    End Property
    Public Property C15() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C15", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C15", CInt(value))
            m_Enabled_C(14) = value
        End Set
    End Property
    Public Property C16() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "C16", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "C16", CInt(value))
            ' The last C slot is 15, which matches the upper bound of m_Enabled_C(15).
            m_Enabled_C(15) = value
        End Set
    End Property

    ''' <summary>
    ''' T1 to T4 follow the same pattern as the C properties, with keys "T1" to "T4" and slots 0 to
    ''' 3 of m_Enabled_T.
    ''' </summary>
    Public Property T1() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "T1", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "T1", CInt(value))
            m_Enabled_T(0) = value
        End Set
    End Property
    Public Property T2() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "T2", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "T2", CInt(value))
            m_Enabled_T(1) = value
        End Set
    End Property
    Public Property T3() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "T3", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "T3", CInt(value))
            m_Enabled_T(2) = value
        End Set
    End Property
    Public Property T4() As eChannel
        Get
            Dim obj As Object = Nothing
            MQ16_GetProperty(m_Index, "T4", obj)
            Return obj
        End Get
        Set(ByVal value As eChannel)
            MQ16_SetProperty(m_Index, "T4", CInt(value))
            m_Enabled_T(3) = value
        End Set
    End Property

End Class
