''' <summary>
''' Wraps serial port names so a property grid can offer them as a drop-down. COMPort holds one name
''' and shows it through ToString. COMTrigger reads and writes the trigger port kept in the
''' live-mode record settings. The converter fills its list from the ports the system reports.
''' </summary>
<ComponentModel.TypeConverter(GetType(AvailableCOMPortsTypeConverter))> Friend Class COMPort
    Dim m_PortName As String = Nothing
    Public Sub New(ByVal PortName As String)
        m_PortName = PortName
    End Sub

    Public ReadOnly Property PortName As String
        Get
            Return m_PortName
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return PortName
    End Function
End Class

Friend Class COMTrigger
    Public Property PortName As COMPort
        Get
            ' Builds a new wrapper on every read; only the name string is stored in the settings.
            Return New COMPort(MainForm.ctlLiveModeDashBoard.m_RecordSettings.COMTriggerPortName)
        End Get
        Set(ByVal value As COMPort)
            MainForm.ctlLiveModeDashBoard.m_RecordSettings.COMTriggerPortName = value.PortName
        End Set
    End Property

End Class

Friend Class AvailableCOMPortsTypeConverter
    Inherits StandardValuesTypeConverter(Of COMPort)

    Protected Overrides Sub GenerateValuesList()
        ' Ports are listed as they exist when the list is generated; with no ports the list stays
        ' empty.
        Dim ports() As String = System.IO.Ports.SerialPort.GetPortNames()
        For Each port As String In ports
            m_List.Add(New COMPort(port))
        Next
    End Sub
End Class
