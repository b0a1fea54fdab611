' The module presents a native encoder device, reached only through an IntPtr handle and the
' Encoder_ functions, as an object whose serial and sampling settings can be edited in a property
' grid. COMEncoder reads every setting into its fields once at construction. After that, most
' getters query the device again and most setters write straight through to it. Its property order
' is chosen through SetPropertyOrder and depends on the protocol. The Def subclasses wrap a
' display name and, for most of them, a numeric code. Each paired converter supplies the drop-down
' list of those values and maps typed text back to a list entry by matching Name.
Imports coRTex.Cortex_Types.Cortex_Types
Imports System.Text

Module EncoderClasses


    Public Class EncoderTreeElement
        Public Tag As Object
    End Class

    ''' <summary>
    ''' Every member works through m_Handle. The m_ fields are a cache filled by PopulateValues and
    ''' by some setters, and most getters bypass them and read the device again.
    ''' </summary>
    Public Class COMEncoder
        Inherits OrderedPropertyTypeDescriptor
        ''' <summary>
        ''' The native device handle passed to every Encoder_ call. A constructor sets it and
        ''' nothing in the class changes it afterwards.
        ''' </summary>
        Private m_Handle As IntPtr
        Private m_BaudRate As Integer
        Private m_ComPort As String
        Private m_Parity As Integer
        Private m_StopBits As Integer
        Private m_Protocol As Integer
        Private m_ReferenceName As String
        ''' <summary>
        ''' Holds one of "Disabled", "Receiving" or "Enabled", derived from the device's receiving
        ''' and monitoring flags.
        ''' </summary>
        Private m_Status As String
        Private m_ZoomsPerFocus As Integer
        Private m_FramesToAverage As Integer

        ''' <summary>
        ''' Pulls each setting from the device into the fields and picks the property order for the
        ''' current protocol. Both constructors call it, so the cache is filled before the object is
        ''' first shown.
        ''' </summary>
        Sub PopulateValues()
            ' A 260-character buffer the native getters fill. The same buffer is reused for the
            ' reference name below.
            Dim tmpString As New StringBuilder(260)

            m_BaudRate = Encoder_GetBaudRate(m_Handle)
            m_Parity = Encoder_GetParity(m_Handle)
            m_StopBits = Encoder_GetStopBits(m_Handle)
            m_ZoomsPerFocus = Encoder_GetZoomsPerFocus(m_Handle)

            Encoder_GetPortName(tmpString, m_Handle)
            m_ComPort = tmpString.ToString

            m_Protocol = Encoder_GetProtocol(m_Handle)

            m_FramesToAverage = Encoder_GetFramesToAverage(m_Handle)

            ' The FUJINON and CANON_E_S lists place ZoomsPerFocus before ComPort, and every other
            ' protocol omits it. Unlike the lists in the Protocol setter, none of these include
            ' SampleBoth or MarkerSet, so the order right after construction differs from the
            ' order after a protocol change.
            Select Case m_Protocol
                Case COR_ENCODER_PROTOCOL.FUJINON
                    SetPropertyOrder(New String() {"ID", "Name", "Receiving", "EffectiveSampleRate", "ErrorCount", "FramesToAverage", "ZoomsPerFocus", "ComPort", "Parity", "StopBits", "BaudRate", "Protocol"})
                Case COR_ENCODER_PROTOCOL.CANON_E_S
                    SetPropertyOrder(New String() {"ID", "Name", "Receiving", "EffectiveSampleRate", "ErrorCount", "FramesToAverage", "ZoomsPerFocus", "ComPort", "Parity", "StopBits", "BaudRate", "Protocol"})
                Case Else
                    SetPropertyOrder(New String() {"ID", "Name", "Receiving", "EffectiveSampleRate", "ErrorCount", "FramesToAverage", "ComPort", "Parity", "StopBits", "BaudRate", "Protocol"})
            End Select

            Encoder_GetReferenceName(tmpString, m_Handle)
            m_ReferenceName = tmpString.ToString


            ' Receiving wins over monitoring: a device that reports both is shown as "Receiving",
            ' and one that reports neither stays "Disabled".
            m_Status = "Disabled"
            If Encoder_IsReceiving(m_Handle) Then
                m_Status = "Receiving"
            ElseIf Encoder_IsMonitoring(m_Handle) Then
                m_Status = "Enabled"
            End If
        End Sub

        ''' <summary>
        ''' Asks the native layer for a new live encoder device and keeps the returned handle.
        ''' PopulateValues then reads its initial settings.
        ''' </summary>
        Sub New()
            Me.m_Handle = Encoder_CreateLiveEncoderDevice()
            Me.PopulateValues()
        End Sub

        ''' <summary>
        ''' Wraps a handle that already exists. PopulateValues reads from it at once, so the handle
        ''' must already be usable.
        ''' </summary>
        Sub New(ByVal Handle As IntPtr)
            Me.m_Handle = Handle
            Me.PopulateValues()
        End Sub

        Public ReadOnly Property Handle() As IntPtr
            Get
                Handle = Me.m_Handle
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                ' Reading Name refreshes the reference name from the device and leaves the
                ' property order as it is.
                Dim tmpString As New StringBuilder(260)
                Encoder_GetReferenceName(tmpString, m_Handle)
                m_ReferenceName = tmpString.ToString
                Name = m_ReferenceName
            End Get
        End Property

        ''' <summary>
        ''' Recomputes the status on every read, using the same precedence as PopulateValues, and
        ''' updates m_Status as a side effect.
        ''' </summary>
        Public ReadOnly Property Receiving() As String
            Get
                m_Status = "Disabled"
                If Encoder_IsReceiving(m_Handle) Then
                    m_Status = "Receiving"
                ElseIf Encoder_IsMonitoring(m_Handle) Then
                    m_Status = "Enabled"
                End If
                Receiving = m_Status
            End Get
        End Property

        ''' <summary>
        ''' Read live from the device on each access and never cached.
        ''' </summary>
        Public ReadOnly Property EffectiveSampleRate() As Double
            Get
                EffectiveSampleRate = Encoder_GetEffectiveSampleRate(m_Handle)
            End Get
        End Property

        Public ReadOnly Property ErrorCount() As Double
            Get
                ErrorCount = Encoder_GetErrorCount(m_Handle)
            End Get
        End Property

        ''' <summary>
        ''' The getter and setter both go straight to the device. m_ZoomsPerFocus is only refreshed
        ''' by PopulateValues.
        ''' </summary>
        Public Property ZoomsPerFocus() As Integer
            Get
                ZoomsPerFocus = Encoder_GetZoomsPerFocus(Me.Handle)
            End Get
            Set(ByVal Value As Integer)
                Encoder_SetZoomsPerFocus(Me.Handle, Value)
            End Set
        End Property

        ''' <summary>
        ''' The getter reads the device. The setter forces the value into the set 0, 1, 3, 5, 7
        ''' before writing it.
        ''' </summary>
        Public Property FramesToAverage() As Integer
            Get
                FramesToAverage = Encoder_GetFramesToAverage(Me.Handle)
            End Get
            Set(ByVal Value As Integer)
                ' Clamping comes before the odd check, so 8 becomes 7 and stays odd.
                If Value > 7 Then Value = 7

                ' Even values step down to the next odd one, for example 6 becomes 5 and 2 becomes
                ' 1. A value of 0 becomes -1 here and is caught by the next check.
                If Value Mod 2 = 0 Then
                    Value -= 1
                End If

                ' Anything negative ends as 0. For example, -4 becomes -5 and then 0, and -3 (its
                ' Mod 2 is -1) becomes 0 directly.
                If Value < 0 Then Value = 0

                ' Encoder_SetFramesToAverage and Encoder_SetZoomsPerFocus take the handle first,
                ' while the PollBoth, Parity, StopBits, BaudRate, Protocol and PortName setters
                ' take the value first.
                Call Encoder_SetFramesToAverage(Me.Handle, Value)
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the device's poll-both setting directly, with no cached field.
        ''' </summary>
        Public Property SampleBoth() As System.Int32
            Get
                SampleBoth = Encoder_GetPollBoth(Me.Handle)
            End Get
            Set(ByVal Value As System.Int32)
                Encoder_SetPollBoth(Value, Me.Handle)
            End Set
        End Property

        ''' <summary>
        ''' The getter builds a fresh ComPortsDef from the device's current port name on each read.
        ''' The setter records the name and writes it to the device.
        ''' </summary>
        <System.ComponentModel.TypeConverter(GetType(ComPortsDefConverter))> _
        Public Property ComPort() As ComPortsDef
            Get
                Dim tmpString As StringBuilder
                Dim tmpValue As ComPortsDef

                tmpString = New StringBuilder(260)
                Encoder_GetPortName(tmpString, Me.Handle)

                tmpValue = New ComPortsDef(tmpString.ToString)
                ComPort = tmpValue
            End Get
            Set(ByVal Value As ComPortsDef)
                Me.m_ComPort = Value.Name
                ' Writes Value.Name as given. A ComPortsDef built from an empty string passes an
                ' empty name through.
                Encoder_SetPortName(Me.m_ComPort, Me.m_Handle)
            End Set
        End Property

        ''' <summary>
        ''' The getter turns the device's raw codes 0, 1 and 2 into NONE, ODD and EVEN, and any
        ''' other code is shown as NONE. The setter writes the ParityDef's numeric Value.
        ''' </summary>
        <System.ComponentModel.TypeConverter(GetType(ParityDefConverter))> _
        Public Property Parity() As ParityDef
            Get
                Dim p As Integer

                p = Encoder_GetParity(Me.Handle)
                Select Case p
                    Case 0
                        Parity = New ParityDef("NONE")
                    Case 1
                        Parity = New ParityDef("ODD")
                    Case 2
                        Parity = New ParityDef("EVEN")
                    Case Else
                        Parity = New ParityDef("NONE")
                End Select
            End Get
            Set(ByVal Value As ParityDef)
                Me.m_Parity = Value.Value
                Encoder_SetParity(Me.m_Parity, Me.Handle)
            End Set
        End Property

        ''' <summary>
        ''' The getter turns raw codes 0, 1 and 2 into "1", "1.5" and "2" stop bits, and any other
        ''' code is shown as "1". The setter writes the StopBitsDef's numeric Value.
        ''' </summary>
        <System.ComponentModel.TypeConverter(GetType(StopBitsDefConverter))> _
        Public Property StopBits() As StopBitsDef
            Get
                Dim s As Integer

                s = Encoder_GetStopBits(Me.Handle)
                Select Case s
                    Case 0
                        StopBits = New StopBitsDef("1")
                    Case 1
                        StopBits = New StopBitsDef("1.5")
                    Case 2
                        StopBits = New StopBitsDef("2")
                    Case Else
                        StopBits = New StopBitsDef("1")
                End Select
            End Get
            Set(ByVal Value As StopBitsDef)
                Me.m_StopBits = Value.Value
                Encoder_SetStopBits(Me.m_StopBits, Me.Handle)
            End Set
        End Property

        ''' <summary>
        ''' The getter refreshes m_BaudRate and wraps the number's text in a new BaudDef. A rate
        ''' missing from the converter's list, such as 31250, still shows as "31250".
        ''' </summary>
        <System.ComponentModel.TypeConverter(GetType(BaudDefConverter))> _
        Public Property BaudRate() As BaudDef
            Get
                Dim a As Integer

                a = Encoder_GetBaudRate(Me.Handle)
                Me.m_BaudRate = a


                Return (New BaudDef(m_BaudRate.ToString))


            End Get
            Set(ByVal Value As BaudDef)
                ' The NONE entry carries no rate, so nothing is written for it.
                If Value.Value < 0 Then Exit Property
                Me.m_BaudRate = Value.Value
                Encoder_SetBaudRate(Me.m_BaudRate, Me.Handle)
            End Set
        End Property

        ''' <summary>
        ''' An unrecognised protocol code from the device yields Nothing instead of a ProtocolDef.
        ''' </summary>
        <System.ComponentModel.TypeConverter(GetType(ProtocolDefConverter))> _
        Public Property Protocol() As ProtocolDef
            Get
                Dim p As Integer

                p = Encoder_GetProtocol(Me.Handle)
                Select Case p

                    Case COR_ENCODER_PROTOCOL.TP4MM
                        Protocol = New ProtocolDef("TP4MM")
                    Case COR_ENCODER_PROTOCOL.TP6
                        Protocol = New ProtocolDef("TP6")
                    Case COR_ENCODER_PROTOCOL.RADAMEC_D1
                        Protocol = New ProtocolDef("RADAMEC_D1")
                    Case COR_ENCODER_PROTOCOL.VINTEN
                        Protocol = New ProtocolDef("VINTEN")
                    Case COR_ENCODER_PROTOCOL.FUJINON
                        Protocol = New ProtocolDef("FUJINON")
                    Case COR_ENCODER_PROTOCOL.CANON_E_S
                        Protocol = New ProtocolDef("CANON_E_S")
                    Case COR_ENCODER_PROTOCOL.MO_SYS
                        Protocol = New ProtocolDef("MO_SYS")
                    Case Else
                        Protocol = Nothing
                End Select
            End Get
            Set(ByVal Value As ProtocolDef)
                ' The protocol is written to the device first, and then the property order is
                ' rebuilt. From here on, the grid layout follows the newly chosen protocol.
                Me.m_Protocol = Value.Value

                Encoder_SetProtocol(Me.m_Protocol, Me.m_Handle)

                ' FUJINON shows both SampleBoth and ZoomsPerFocus, CANON_E_S shows only
                ' ZoomsPerFocus, and all other protocols show neither. Every list here includes
                ' MarkerSet.
                Select Case m_Protocol
                    Case COR_ENCODER_PROTOCOL.FUJINON
                        SetPropertyOrder(New String() {"ID", "Name", "Receiving", "EffectiveSampleRate", "ErrorCount", "FramesToAverage", "SampleBoth", "ZoomsPerFocus", "ComPort", "Parity", "StopBits", "BaudRate", "MarkerSet", "Protocol"})
                    Case COR_ENCODER_PROTOCOL.CANON_E_S
                        SetPropertyOrder(New String() {"ID", "Name", "Receiving", "EffectiveSampleRate", "ErrorCount", "FramesToAverage", "ZoomsPerFocus", "ComPort", "Parity", "StopBits", "BaudRate", "MarkerSet", "Protocol"})
                    Case Else
                        SetPropertyOrder(New String() {"ID", "Name", "Receiving", "EffectiveSampleRate", "ErrorCount", "FramesToAverage", "ComPort", "Parity", "StopBits", "BaudRate", "MarkerSet", "Protocol"})
                End Select
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a baud rate's text with its integer value. An empty string stands for NONE with value
    ''' -1, which the BaudRate setter skips.
    ''' </summary>
    Public Class BaudDef
        Inherits Def

        Sub New(ByVal sValue As String)
            Try
                If sValue <> "" Then
                    m_StringValue = sValue
                    ' m_StringValue is set before the conversion. For text such as "abc", CInt
                    ' throws, the Catch only prints a message, and the object keeps Name "abc"
                    ' with value 0.
                    m_IntValue = CInt(sValue)
                Else
                    m_StringValue = "NONE"
                    m_IntValue = -1
                End If

            Catch ex As Exception
                Console.WriteLine("Constructor Failed")
            End Try
        End Sub
        Public Overrides Sub GetValues()
            'Nothing to do here
        End Sub
        Public Overrides ReadOnly Property Name() As String
            Get
                Name = Me.m_StringValue
            End Get
        End Property

        Public ReadOnly Property Value() As Integer
            Get
                Value = Me.m_IntValue
            End Get
        End Property

        ''' <summary>
        ''' Only stores the flag. Nothing in this module reads it.
        ''' </summary>
        Public Overrides Property Selected() As Boolean
            Get
                Selected = Me.m_bSelected
            End Get
            Set(ByVal Value As Boolean)
                Me.m_bSelected = Value
            End Set
        End Property

        Public Overrides ReadOnly Property TypeId() As Integer
            Get
                TypeId = 0
            End Get
        End Property

        Private m_StringValue As String
        Private m_IntValue As Integer
        Private m_bSelected As Boolean = False

    End Class
    Public Class BaudDefConverter
        Inherits DefConverter
        ''' <summary>
        ''' Starts empty and is filled on the first GetStandardValues call. Later calls hand back
        ''' the same instances, so equal rates from this converter are the same object. Each
        ''' converter instance keeps its own list.
        ''' </summary>
        Private BaudRates() As BaudDef = New BaudDef() {}
        Public Overloads Overrides Function GetStandardValues( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As System.ComponentModel.TypeConverter.StandardValuesCollection
            If BaudRates.Length = 0 Then
                ' ReDim with an upper bound of 11 makes twelve slots, indexed 0 to 11, listed from
                ' the fastest rate to the slowest.
                ReDim BaudRates(11)
                BaudRates(0) = New BaudDef("256000")
                BaudRates(1) = New BaudDef("128000")
                BaudRates(2) = New BaudDef("115200")
                BaudRates(3) = New BaudDef("57600")
                BaudRates(4) = New BaudDef("56000")
                BaudRates(5) = New BaudDef("38400")
                BaudRates(6) = New BaudDef("19200")
                BaudRates(7) = New BaudDef("14400")
                BaudRates(8) = New BaudDef("9600")
                BaudRates(9) = New BaudDef("4800")
                BaudRates(10) = New BaudDef("2400")
                BaudRates(11) = New BaudDef("1200")
            End If
            Return New System.ComponentModel.TypeConverter. _
                StandardValuesCollection(BaudRates)
        End Function

        Public Overrides Function GetStandardValuesSupported( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As Boolean
            Return True
        End Function

        ''' <summary>
        ''' The cached list is searched, and it is filled first if GetStandardValues has not yet
        ''' run. A match returns the shared instance from that list.
        ''' </summary>
        Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
            Try
                Dim i As Integer
                ' Matching is by exact Name text. For example, "9600" returns BaudRates(8), while
                ' "9601" returns BaudDef("") (NONE, -1), which the BaudRate setter then ignores.
                If BaudRates.Length = 0 Then GetStandardValues(Nothing)
                For i = 0 To BaudRates.Length - 1
                    If BaudRates(i).Name = value Then
                        Return BaudRates(i)
                    End If
                Next
                Return New BaudDef("")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Returns the Name whatever destinationType asks for, and shows "NONE" for Nothing. value
        ''' is typed Object, so Name is resolved at run time.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            If value IsNot Nothing Then
                Return value.Name
            End If

            Return "NONE"
        End Function
    End Class

    ''' <summary>
    ''' Maps stop-bit text to the STOP_BITS codes. Non-empty text that is not recognised, such as
    ''' "3", keeps Name "3" but takes the one-stop-bit code. Empty text becomes NONE with -1.
    ''' </summary>
    Public Class StopBitsDef
        Inherits Def

        Sub New(ByVal sValue As String)
            Try
                If sValue <> "" Then
                    Select Case sValue
                        Case "1"
                            m_IntValue = STOP_BITS.ONE_STOP_BIT

                        Case "1.5"
                            m_IntValue = STOP_BITS.ONE_POINT_FIVE_STOP_BITS

                        Case "2"
                            m_IntValue = STOP_BITS.TWO_STOP_BITS

                        Case Else
                            m_IntValue = STOP_BITS.ONE_STOP_BIT
                    End Select
                    m_StringValue = sValue
                Else
                    m_StringValue = "NONE"
                    m_IntValue = -1
                End If

            Catch ex As Exception
                Console.WriteLine("Constructor Failed")
            End Try
        End Sub
        Public Overrides Sub GetValues()
            'Nothing to do here
        End Sub
        Public Overrides ReadOnly Property Name() As String
            Get
                Name = Me.m_StringValue
            End Get
        End Property
        Public ReadOnly Property Value() As Integer
            Get
                Value = Me.m_IntValue
            End Get
        End Property

        Public Overrides Property Selected() As Boolean
            Get
                Selected = Me.m_bSelected
            End Get
            Set(ByVal Value As Boolean)
                Me.m_bSelected = Value
            End Set
        End Property

        Public Overrides ReadOnly Property TypeId() As Integer
            Get
                TypeId = 0
            End Get
        End Property

        Private m_StringValue As String
        Private m_IntValue As Integer
        Private m_bSelected As Boolean = False

    End Class
    Public Class StopBitsDefConverter
        Inherits DefConverter
        ''' <summary>
        ''' Built once on first use with the three entries "1", "1.5" and "2", and then reused.
        ''' </summary>
        Private StopBitsValues() As StopBitsDef = New StopBitsDef() {}
        Public Overloads Overrides Function GetStandardValues( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As System.ComponentModel.TypeConverter.StandardValuesCollection
            If StopBitsValues.Length = 0 Then
                ReDim StopBitsValues(2)
                StopBitsValues(0) = New StopBitsDef("1")
                StopBitsValues(1) = New StopBitsDef("1.5")
                StopBitsValues(2) = New StopBitsDef("2")
            End If
            Return New System.ComponentModel.TypeConverter. _
                StandardValuesCollection(StopBitsValues)
        End Function

        Public Overrides Function GetStandardValuesSupported( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As Boolean
            Return True
        End Function

        Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
            Try
                Dim i As Integer
                ' Fills the list first if GetStandardValues has not run yet. Text that matches no
                ' entry yields StopBitsDef(""), which carries -1.
                If StopBitsValues.Length = 0 Then GetStandardValues(Nothing)
                For i = 0 To StopBitsValues.Length - 1
                    If StopBitsValues(i).Name = value Then
                        Return StopBitsValues(i)
                    End If
                Next
                Return New StopBitsDef("")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            If value IsNot Nothing Then
                Return value.Name
            End If

            Return "NONE"
        End Function
    End Class

    ''' <summary>
    ''' Maps parity text to the PARITY codes. Unrecognised non-empty text takes the no-parity code.
    ''' Empty text is named "UNDEFINED" rather than "NONE", so it stays distinct from the real NONE
    ''' entry.
    ''' </summary>
    Public Class ParityDef
        Inherits Def

        Sub New(ByVal sValue As String)
            Try
                If sValue <> "" Then
                    Select Case sValue
                        Case "NONE"
                            m_IntValue = PARITY.NO_PARITY
                        Case "ODD"
                            m_IntValue = PARITY.ODD_PARITY
                        Case "EVEN"
                            m_IntValue = PARITY.EVEN_PARITY
                        Case Else
                            m_IntValue = PARITY.NO_PARITY
                    End Select
                    m_StringValue = sValue
                Else
                    m_StringValue = "UNDEFINED"
                    m_IntValue = -1
                End If

            Catch ex As Exception
                Console.WriteLine("Constructor Failed")
            End Try
        End Sub
        Public Overrides Sub GetValues()
            'Nothing to do here
        End Sub
        Public Overrides ReadOnly Property Name() As String
            Get
                Name = Me.m_StringValue
            End Get
        End Property
        Public ReadOnly Property Value() As Integer
            Get
                Value = Me.m_IntValue
            End Get
        End Property

        Public Overrides Property Selected() As Boolean
            Get
                Selected = Me.m_bSelected
            End Get
            Set(ByVal Value As Boolean)
                Me.m_bSelected = Value
            End Set
        End Property
        Public Overrides ReadOnly Property TypeId() As Integer
            Get
                TypeId = 0
            End Get
        End Property

        Private m_StringValue As String
        Private m_IntValue As Integer
        Private m_bSelected As Boolean = False

    End Class

    Public Class ParityDefConverter
        Inherits DefConverter
        ''' <summary>
        ''' Built once on first use with NONE, ODD and EVEN, in that order, and reused afterwards.
        ''' </summary>
        Private ParityValues() As ParityDef = New ParityDef() {}
        Public Overloads Overrides Function GetStandardValues( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As System.ComponentModel.TypeConverter.StandardValuesCollection
            If ParityValues.Length = 0 Then
                ReDim ParityValues(2)
                ParityValues(0) = New ParityDef("NONE")
                ParityValues(1) = New ParityDef("ODD")
                ParityValues(2) = New ParityDef("EVEN")
            End If
            Return New System.ComponentModel.TypeConverter. _
                StandardValuesCollection(ParityValues)
        End Function

        Public Overrides Function GetStandardValuesSupported( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As Boolean
            Return True
        End Function

        Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
            Try
                Dim i As Integer
                ' Fills the list first if needed, then returns the shared entry whose Name equals
                ' the text. Otherwise it returns ParityDef(""), named "UNDEFINED" with -1.
                If ParityValues.Length = 0 Then GetStandardValues(Nothing)
                For i = 0 To ParityValues.Length - 1
                    If ParityValues(i).Name = value Then
                        Return ParityValues(i)
                    End If
                Next
                Return New ParityDef("")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' A Nothing value is shown as "NONE", the same text as the no-parity entry.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
            If value IsNot Nothing Then
                Return value.Name
            End If

            Return "NONE"
        End Function
    End Class

    ''' <summary>
    ''' Carries only the port name, with no numeric value. Selected drops writes, and its getter
    ''' assigns nothing, so it returns False.
    ''' </summary>
    Public Class ComPortsDef
        Inherits Def

        Sub New(ByVal sValue As String)
            m_StringValue = sValue
        End Sub
        Public Overrides Sub GetValues()
            'Nothing to do here
        End Sub
        Public Overrides ReadOnly Property Name() As String
            Get
                Name = Me.m_StringValue
            End Get
        End Property
        Public Overrides Property Selected() As Boolean
            Get

            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property
        Public Overrides ReadOnly Property TypeId() As Integer
            Get
                TypeId = 0
            End Get
        End Property
        Private m_StringValue As String
    End Class

    ''' <summary>
    ''' Unlike the other converters, it rebuilds its list on every GetStandardValues call from
    ''' EncoderAddPopup.GetPortNames, so the list follows whatever ports that call reports at the
    ''' time.
    ''' </summary>
    Public Class ComPortsDefConverter
        Inherits DefConverter
        Private ComPortValues() As ComPortsDef = New ComPortsDef() {}
        Public Overloads Overrides Function GetStandardValues( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As System.ComponentModel.TypeConverter.StandardValuesCollection
            Dim Ports() As String = EncoderAddPopup.GetPortNames()
            Dim i As Integer

            ' ReDim with an upper bound of Ports.Length - 1 gives a zero-length array when no
            ' ports are returned, and the drop-down is then empty.
            ReDim ComPortValues(Ports.Length - 1)

            For i = 0 To Ports.Length - 1
                ComPortValues(i) = New ComPortsDef(Ports(i))
            Next

            Return New System.ComponentModel.TypeConverter. _
                StandardValuesCollection(ComPortValues)
        End Function

        Public Overrides Function GetStandardValuesSupported( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As Boolean
            Return True
        End Function

        ''' <summary>
        ''' It does not build the list itself. Before any GetStandardValues call every text yields
        ''' ComPortsDef(""), and afterwards only names from the most recent port scan match. This
        ''' class does not override ConvertTo, so display text comes from DefConverter.
        ''' </summary>
        Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
            Try
                Dim i As Integer
                For i = 0 To ComPortValues.Length - 1
                    If ComPortValues(i).Name = value Then
                        Return ComPortValues(i)
                    End If
                Next
                Return New ComPortsDef("")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Maps the protocol name to its COR_ENCODER_PROTOCOL code. Text that is not one of the seven
    ''' names, including an empty string, leaves the integer at its default of 0 while Name keeps
    ''' the text.
    ''' </summary>
    Public Class ProtocolDef
        Inherits Def

        Sub New(ByVal sValue As String)
            m_StringValue = sValue

            Select Case sValue
                Case "TP4MM"
                    m_IntValue = COR_ENCODER_PROTOCOL.TP4MM
                Case "TP6"
                    m_IntValue = COR_ENCODER_PROTOCOL.TP6
                Case "RADAMEC_D1"
                    m_IntValue = COR_ENCODER_PROTOCOL.RADAMEC_D1
                Case "VINTEN"
                    m_IntValue = COR_ENCODER_PROTOCOL.VINTEN
                Case "FUJINON"
                    m_IntValue = COR_ENCODER_PROTOCOL.FUJINON
                Case "CANON_E_S"
                    m_IntValue = COR_ENCODER_PROTOCOL.CANON_E_S
                Case "MO_SYS"
                    m_IntValue = COR_ENCODER_PROTOCOL.MO_SYS
            End Select
        End Sub
        Public Overrides Sub GetValues()
            'Nothing to do here
        End Sub

        Public ReadOnly Property Value() As Integer
            Get
                Value = Me.m_IntValue
            End Get
        End Property
        Public Overrides ReadOnly Property Name() As String
            Get
                Name = Me.m_StringValue
            End Get
        End Property

        ''' <summary>
        ''' The getter and setter are both empty, so the flag always reads False and writes are
        ''' dropped.
        ''' </summary>
        Public Overrides Property Selected() As Boolean
            Get

            End Get
            Set(ByVal Value As Boolean)

            End Set
        End Property

        Public Overrides ReadOnly Property TypeId() As Integer
            Get
                TypeId = 0
            End Get
        End Property

        Private m_StringValue As String
        Private m_IntValue As Integer
    End Class

    Public Class ProtocolDefConverter
        Inherits DefConverter
        Private ProtocolValues() As ProtocolDef = New ProtocolDef() {}
        Public Overloads Overrides Function GetStandardValues( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As System.ComponentModel.TypeConverter.StandardValuesCollection
            ' The list is rebuilt with new instances on every call, in the same order as the cases
            ' in COMEncoder's Protocol getter. Entries returned earlier are not the same objects
            ' as the current ones.
            ReDim ProtocolValues(6)
            ProtocolValues(0) = New ProtocolDef("TP4MM")
            ProtocolValues(1) = New ProtocolDef("TP6")
            ProtocolValues(2) = New ProtocolDef("RADAMEC_D1")
            ProtocolValues(3) = New ProtocolDef("VINTEN")
            ProtocolValues(4) = New ProtocolDef("FUJINON")
            ProtocolValues(5) = New ProtocolDef("CANON_E_S")
            ProtocolValues(6) = New ProtocolDef("MO_SYS")


            Return New System.ComponentModel.TypeConverter. _
                StandardValuesCollection(ProtocolValues)
        End Function

        Public Overrides Function GetStandardValuesSupported( _
            ByVal context As System.ComponentModel.ITypeDescriptorContext) _
            As Boolean
            Return True
        End Function

        Protected Overrides Function DoConvertFrom(ByVal value As String) As Object
            Try
                Dim i As Integer
                ' Builds the list only if it is still empty, then returns the first entry with the
                ' exact Name. Unmatched text yields ProtocolDef(""), whose Value is 0.
                If ProtocolValues.Length = 0 Then GetStandardValues(Nothing)
                For i = 0 To ProtocolValues.Length - 1
                    If ProtocolValues(i).Name = value Then
                        Return ProtocolValues(i)
                    End If
                Next
                Return New ProtocolDef("")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

End Module
