' Holds the configuration and calibration values of one instrument, identified by its serial
' number. These include amplifier gains, DAC offset/gain/zero per output mode and channel,
' transfer tables per range, full-scale and trigger levels, limits and mode settings. Each value
' lives in a fixed-size array or field and is exposed through a property, with enum values used
' directly as array indices. Setting Version derives a set of read-only availability flags by
' comparing the string against fixed thresholds with VersionCompare, so Version must be assigned
' before those flags mean anything; until then they all read False. Error texts are queued through
' the ErrorDescription setter and drained oldest-first by its getter, while ErrorCount reports how
' many are still pending.
Imports Microsoft.VisualBasic.ApplicationServices

Class Device

    Private Const TX_TIMEOUT As Integer = 10000
    Private Const RX_TIMEOUT As Integer = 10000
    Private Const LATENCY As Byte = 2
    Private Const IN_BUFFER_SIZE As Integer = 256 * 1024
    Private Const OUT_BUFFER_SIZE As Integer = 256 * 1024
    Private Const IDLE_SLEEP_TIME As Integer = 10
    Private Const STANDARD_REPLY_TIMEOUT As Integer = 1000

    ''' <summary>
    ''' Minimum versions for each optional feature; a feature counts as available when Version is
    ''' equal to or above its threshold. VERSION_6x12, VERSION_120_240HZ and VERSION_NOW share one
    ''' value, so their three flags are always set alike.
    ''' </summary>
    Private Const VERSION_8x8 As String = "2.2.0"
    Private Const VERSION_CURRENT As String = "3.0.0"
    Private Const VERSION_STARTUP As String = "3.0.0"
    Private Const VERSION_OLD As String = "3.1.0"
    Private Const VERSION_CALC_MODE As String = "3.3.0"
    Private Const VERSION_12CH_IN As String = "4.0.0"
    Private Const VERSION_6x12 As String = "4.1.0"
    Private Const VERSION_120_240HZ As String = "4.1.0"
    Private Const VERSION_NOW As String = "4.1.0"
    Private Const VERSION_ZEROTUNING As String = "4.4.0"

    Private deviceSerial As Integer

    Private deviceRevision As String

    Private deviceVersion As String
    Private deviceType As String

    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 3 ranges × 2 amplifier stages × 12 input
    ''' channels; an enum value beyond those bounds makes the Gain property throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private deviceGain(2, 1, 11) As Integer
    ''' <summary>
    ''' These three tables are indexed by output mode (2 rows) and then output channel (6 entries);
    ''' the single-argument DAC properties always use row 0.
    ''' </summary>
    Private deviceDACOffset(1, 5) As Integer
    Private deviceDACGain(1, 5) As Integer
    Private deviceDACZero(1, 5) As Integer
    ''' <summary>
    ''' Transfer table of 3 ranges × 64 positions, read and written by Itf.
    ''' </summary>
    Private deviceItf(2, 63) As Single
    ''' <summary>
    ''' One trigger level per output channel (6 entries).
    ''' </summary>
    Private deviceTrigLevel(5) As Single
    ''' <summary>
    ''' Full-scale per range and output channel (3 × 6); devicePrf below is per range and input
    ''' channel (3 × 12).
    ''' </summary>
    Private deviceFs(2, 5) As Single
    Private devicePrf(2, 11) As Single
    ''' <summary>
    ''' Six slots, one per supported sample rate, filled through TimePrf in order from the fastest
    ''' rate (slot 0) to the slowest (slot 5).
    ''' </summary>
    Private deviceTPrf(5) As Integer

    Private deviceA As Single
    Private deviceB As Single
    Private deviceAz0 As Single
    Private deviceIsAz0Enable As Boolean
    Private deviceIsOutLimited As Boolean
    Private devicePosLimit As Integer
    Private deviceNegLimit As Integer

    Private deviceAverageCount As Integer
    ''' <summary>
    ''' One value per input channel (12 entries), indexed by CH_IN.
    ''' </summary>
    Private deviceNpu(11) As Single

    ''' <summary>
    ''' Selection flag for the 8x8 mode; Is8x8 sets it without consulting deviceIs8x8Available, and
    ''' the same holds for deviceIs12chIn and deviceIs6x12 below.
    ''' </summary>
    Private deviceIs8x8 As Boolean = False

    ''' <summary>
    ''' Availability flags are written only by the Version setter and stay False until it runs.
    ''' </summary>
    Private deviceIs8x8Available As Boolean
    Private deviceIsCurrentAvailable As Boolean
    Private deviceIsStartupAvailable As Boolean
    Private deviceIsOldAvailable As Boolean
    Private deviceIsCalcModeAvailable As Boolean

    ''' <summary>
    ''' Four separate tables of 3 ranges × 9 positions, one behind each Itf_3x3_n property.
    ''' </summary>
    Private deviceItf_3x3_1(2, 8) As Single
    Private deviceItf_3x3_2(2, 8) As Single
    Private deviceItf_3x3_3(2, 8) As Single
    Private deviceItf_3x3_4(2, 8) As Single
    Private deviceIs12chIn As Boolean = False

    Private deviceIs12chInAvailable As Boolean

    ''' <summary>
    ''' 3 ranges × 72 positions, behind Itf_6x12; deviceZeroTuning is 3 ranges × 12 input channels.
    ''' </summary>
    Private deviceItf_6x12(2, 71) As Single
    Private deviceZeroTuning(2, 11) As Integer
    Private deviceIs6x12 As Boolean = False

    Private deviceIs6x12Available As Boolean
    Private deviceIs120_240HzAvailable As Boolean
    Private deviceIsNowAvailable As Boolean
    Private deviceIsZeroTuningAvailable As Boolean

    Private deviceOutMode As OUT_MODE = OUT_MODE.OUT_MODE_VOLTAGE
    Private deviceStartup As STARTUP = STARTUP.STARTUP_SLEEP

    Private deviceOld As Boolean = False
    Private deviceCalcMode As CALC_MODE = CALC_MODE.FP

    ''' <summary>
    ''' Queue of pending error texts, appended by the ErrorDescription setter and consumed from
    ''' index 0 by its getter.
    ''' </summary>
    Private errorList As New ArrayList

    Private sCMutex As Threading.Mutex
    Private gCRMutex As Threading.Mutex
    Private appBase As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

    ''' <summary>
    ''' Only the serial is set here; all arrays start at zero, strings at Nothing, and the remaining
    ''' fields at their declared defaults until assigned.
    ''' </summary>
    Public Sub New(ByVal value As Integer)
        deviceSerial = value
    End Sub

    Public Property Serial() As Integer
        Get
            Return deviceSerial
        End Get
        Set(ByVal Value As Integer)
            deviceSerial = Value
        End Set
    End Property

    Public Property Revision() As String
        Get
            Return deviceRevision
        End Get
        Set(ByVal Value As String)
            deviceRevision = Value
        End Set
    End Property

    Public Property Version() As String
        Get
            Return deviceVersion
        End Get
        Set(ByVal Value As String)
            ' Every flag below is recomputed on each assignment, so assigning an older version
            ' clears flags that a newer one had set. With "4.1.0", every threshold up to 4.1.0
            ' yields True, including the equal ones; ZeroTuning compares 4 = 4, then 1 < 4, and
            ' yields False.
            deviceVersion = Value

            If VersionCompare(deviceVersion, VERSION_8x8) Then
                deviceIs8x8Available = True
            Else
                deviceIs8x8Available = False
            End If
            If VersionCompare(deviceVersion, VERSION_CURRENT) Then
                deviceIsCurrentAvailable = True
            Else
                deviceIsCurrentAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_STARTUP) Then
                deviceIsStartupAvailable = True
            Else
                deviceIsStartupAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_OLD) Then
                deviceIsOldAvailable = True
            Else
                deviceIsOldAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_CALC_MODE) Then
                deviceIsCalcModeAvailable = True
            Else
                deviceIsCalcModeAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_12CH_IN) Then
                deviceIs12chInAvailable = True
            Else
                deviceIs12chInAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_6x12) Then
                deviceIs6x12Available = True
            Else
                deviceIs6x12Available = False
            End If
            If VersionCompare(deviceVersion, VERSION_120_240HZ) Then
                deviceIs120_240HzAvailable = True
            Else
                deviceIs120_240HzAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_NOW) Then
                deviceIsNowAvailable = True
            Else
                deviceIsNowAvailable = False
            End If
            If VersionCompare(deviceVersion, VERSION_ZEROTUNING) Then
                deviceIsZeroTuningAvailable = True
            Else
                deviceIsZeroTuningAvailable = False
            End If
        End Set
    End Property

    Public Property Type() As String
        Get
            Return deviceType
        End Get
        Set(ByVal Value As String)
            deviceType = Value
        End Set
    End Property

    ''' <summary>
    ''' As the Default property, it lets callers index a Device directly as dev(range, stage, ch).
    ''' </summary>
    Default Public Property Gain(ByVal range As RNG, ByVal stage As AMP_STAGE, ByVal ch As CH_IN) As Integer
        Get
            Return deviceGain(range, stage, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceGain(range, stage, ch) = Value
        End Set
    End Property

    ''' <summary>
    ''' This overload without a mode always reads and writes row 0, whatever OutMode currently
    ''' holds; use the two-argument overload to reach the other row. The same applies to DACGain and
    ''' DACZero.
    ''' </summary>
    Public Property DACOffset(ByVal ch As CH_OUT) As Integer
        Get
            Return deviceDACOffset(0, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceDACOffset(0, ch) = Value
        End Set
    End Property

    Public Property DACOffset(ByVal mode As OUT_MODE, ByVal ch As CH_OUT) As Integer
        Get
            Return deviceDACOffset(mode, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceDACOffset(mode, ch) = Value
        End Set
    End Property

    Public Property DACGain(ByVal ch As CH_OUT) As Integer
        Get
            Return deviceDACGain(0, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceDACGain(0, ch) = Value
        End Set
    End Property

    Public Property DACGain(ByVal mode As OUT_MODE, ByVal ch As CH_OUT) As Integer
        Get
            Return deviceDACGain(mode, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceDACGain(mode, ch) = Value
        End Set
    End Property

    Public Property DACZero(ByVal ch As CH_OUT) As Integer
        Get
            Return deviceDACZero(0, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceDACZero(0, ch) = Value
        End Set
    End Property

    Public Property DACZero(ByVal mode As OUT_MODE, ByVal ch As CH_OUT) As Integer
        Get
            Return deviceDACZero(mode, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceDACZero(mode, ch) = Value
        End Set
    End Property

    ''' <summary>
    ''' pos is passed through unchecked, so values outside 0–63 throw IndexOutOfRangeException; the
    ''' Itf_3x3_n and Itf_6x12 properties behave the same with their own bounds.
    ''' </summary>
    Public Property Itf(ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Return deviceItf(range, pos)
        End Get
        Set(ByVal Value As Single)
            deviceItf(range, pos) = Value
        End Set
    End Property

    Public Property TrigLevel(ByVal ch As CH_OUT) As Single
        Get
            Return deviceTrigLevel(ch)
        End Get
        Set(ByVal value As Single)
            deviceTrigLevel(ch) = value
        End Set
    End Property

    Public Property FullScale(ByVal range As RNG, ByVal ch As CH_OUT) As Single
        Get
            Return deviceFs(range, ch)
        End Get
        Set(ByVal Value As Single)
            deviceFs(range, ch) = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter converts the enums explicitly and the setter relies on implicit conversion; both
    ''' address the same cell.
    ''' </summary>
    Public Property Prf(ByVal range As RNG, ByVal ch As CH_IN) As Single
        Get
            Return devicePrf(CType(range, Integer), CType(ch, Integer))
        End Get
        Set(ByVal Value As Single)
            devicePrf(range, ch) = Value
        End Set
    End Property

    ''' <summary>
    ''' A rate not listed in the Select falls through: the getter then returns 0, the Integer
    ''' default, and the setter stores nothing.
    ''' </summary>
    Public Property TimePrf(ByVal rate As SPS) As Integer
        Get
            Select Case rate
                Case SPS.SPS_10K
                    Return deviceTPrf(0)
                Case SPS.SPS_5K
                    Return deviceTPrf(1)
                Case SPS.SPS_2K5
                    Return deviceTPrf(2)
                Case SPS.SPS_1K
                    Return deviceTPrf(3)
                Case SPS.SPS_500
                    Return deviceTPrf(4)
                Case SPS.SPS_250
                    Return deviceTPrf(5)
            End Select
        End Get
        Set(ByVal Value As Integer)
            Select Case rate
                Case SPS.SPS_10K
                    deviceTPrf(0) = Value
                Case SPS.SPS_5K
                    deviceTPrf(1) = Value
                Case SPS.SPS_2K5
                    deviceTPrf(2) = Value
                Case SPS.SPS_1K
                    deviceTPrf(3) = Value
                Case SPS.SPS_500
                    deviceTPrf(4) = Value
                Case SPS.SPS_250
                    deviceTPrf(5) = Value
            End Select
        End Set
    End Property

    Public Property A() As Single
        Get
            Return deviceA
        End Get
        Set(ByVal Value As Single)
            deviceA = Value
        End Set
    End Property

    Public Property B() As Single
        Get
            Return deviceB
        End Get
        Set(ByVal Value As Single)
            deviceB = Value
        End Set
    End Property

    Public Property Az0() As Single
        Get
            Return deviceAz0
        End Get
        Set(ByVal Value As Single)
            deviceAz0 = Value
        End Set
    End Property

    Public Property IsAz0Enable() As Boolean
        Get
            Return deviceIsAz0Enable
        End Get
        Set(ByVal Value As Boolean)
            deviceIsAz0Enable = Value
        End Set
    End Property

    Public Property IsOutLimited() As Boolean
        Get
            Return deviceIsOutLimited
        End Get
        Set(ByVal Value As Boolean)
            deviceIsOutLimited = Value
        End Set
    End Property

    Public Property PosLimit() As Integer
        Get
            Return devicePosLimit
        End Get
        Set(ByVal Value As Integer)
            devicePosLimit = Value
        End Set
    End Property

    Public Property NegLimit() As Integer
        Get
            Return deviceNegLimit
        End Get
        Set(ByVal Value As Integer)
            deviceNegLimit = Value
        End Set
    End Property

    Public Property AverageCount() As Integer
        Get
            Return deviceAverageCount
        End Get
        Set(ByVal Value As Integer)
            deviceAverageCount = Value
        End Set
    End Property

    Public Property Npu(ByVal ch As CH_IN) As Single
        Get
            Return deviceNpu(ch)
        End Get
        Set(ByVal Value As Single)
            deviceNpu(ch) = Value
        End Set
    End Property

    Public Property Is8x8() As Boolean
        Get
            Return deviceIs8x8
        End Get
        Set(ByVal Value As Boolean)
            deviceIs8x8 = Value
        End Set
    End Property

    Public Property OutMode() As OUT_MODE
        Get
            Return deviceOutMode
        End Get
        Set(ByVal Value As OUT_MODE)
            deviceOutMode = Value
        End Set
    End Property

    Public Property Startup() As STARTUP
        Get
            Return deviceStartup
        End Get
        Set(ByVal Value As STARTUP)
            deviceStartup = Value
        End Set
    End Property

    Public Property Old() As Boolean
        Get
            Return deviceOld
        End Get
        Set(ByVal Value As Boolean)
            deviceOld = Value
        End Set
    End Property

    Public Property CalcMode() As CALC_MODE
        Get
            Return deviceCalcMode
        End Get
        Set(ByVal Value As CALC_MODE)
            deviceCalcMode = Value
        End Set
    End Property

    Public ReadOnly Property ErrorCount() As Integer
        Get
            Return errorList.Count
        End Get
    End Property

    ''' <summary>
    ''' Reading is destructive: each Get removes and returns the oldest queued message, so two reads
    ''' yield two different messages. With an empty queue it returns "NO_ERROR" and leaves the queue
    ''' unchanged. Setting appends to the end of the queue instead of replacing anything.
    ''' </summary>
    Public Property ErrorDescription() As String
        Get
            If ErrorCount > 0 Then
                Dim tmp As String = CType(errorList.Item(0), String)
                errorList.RemoveAt(0)
                Return tmp
            Else
                Return "NO_ERROR"
            End If
        End Get
        Set(ByVal Value As String)
            errorList.Add(Value)
        End Set
    End Property

    Public ReadOnly Property Is8x8Available() As Boolean
        Get
            Return deviceIs8x8Available
        End Get
    End Property

    Public ReadOnly Property IsCurrentAvailable() As Boolean
        Get
            Return deviceIsCurrentAvailable
        End Get
    End Property

    Public ReadOnly Property IsStartupAvailable() As Boolean
        Get
            Return deviceIsStartupAvailable
        End Get
    End Property

    Public ReadOnly Property IsOldAvailable() As Boolean
        Get
            Return deviceIsOldAvailable
        End Get
    End Property

    Public ReadOnly Property IsCalcModeAvailable() As Boolean
        Get
            Return deviceIsCalcModeAvailable
        End Get
    End Property

    Public Property Is12chIn() As Boolean
        Get
            Return deviceIs12chIn
        End Get
        Set(ByVal Value As Boolean)
            deviceIs12chIn = Value
        End Set
    End Property

    Public ReadOnly Property Is12chInAvailable() As Boolean
        Get
            Return deviceIs12chInAvailable
        End Get
    End Property

    Public Property Itf_3x3_1(ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Return deviceItf_3x3_1(range, pos)
        End Get
        Set(ByVal Value As Single)
            deviceItf_3x3_1(range, pos) = Value
        End Set
    End Property

    Public Property Itf_3x3_2(ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Return deviceItf_3x3_2(range, pos)
        End Get
        Set(ByVal Value As Single)
            deviceItf_3x3_2(range, pos) = Value
        End Set
    End Property

    Public Property Itf_3x3_3(ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Return deviceItf_3x3_3(range, pos)
        End Get
        Set(ByVal Value As Single)
            deviceItf_3x3_3(range, pos) = Value
        End Set
    End Property

    Public Property Itf_3x3_4(ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Return deviceItf_3x3_4(range, pos)
        End Get
        Set(ByVal Value As Single)
            deviceItf_3x3_4(range, pos) = Value
        End Set
    End Property

    Public Property Is6x12() As Boolean
        Get
            Return deviceIs6x12
        End Get
        Set(ByVal Value As Boolean)
            deviceIs6x12 = Value
        End Set
    End Property

    Public ReadOnly Property Is6x12Available() As Boolean
        Get
            Return deviceIs6x12Available
        End Get
    End Property

    Public Property Itf_6x12(ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Return deviceItf_6x12(range, pos)
        End Get
        Set(ByVal Value As Single)
            deviceItf_6x12(range, pos) = Value
        End Set
    End Property

    Public ReadOnly Property IsZeroTuningAvailable() As Boolean
        Get
            Return deviceIsZeroTuningAvailable
        End Get
    End Property

    ''' <summary>
    ''' Indexed by range and input channel; the setter does not check IsZeroTuningAvailable, so
    ''' values can be stored whatever the version.
    ''' </summary>
    Public Property ZeroTuning(ByVal range As RNG, ByVal ch As CH_IN) As Integer
        Get
            Return deviceZeroTuning(range, ch)
        End Get
        Set(ByVal Value As Integer)
            deviceZeroTuning(range, ch) = Value
        End Set
    End Property

    Public ReadOnly Property Is120_240HzAvailable() As Boolean
        Get
            Return deviceIs120_240HzAvailable
        End Get
    End Property

    Public ReadOnly Property IsNowAvailable() As Boolean
        Get
            Return deviceIsNowAvailable
        End Get
    End Property

    ''' <summary>
    ''' Returns True when value1 is equal to or newer than value2. Parts are compared numerically,
    ''' and the first part that differs decides the result. Example: "3.2.5" against "3.3.0" gives 3
    ''' = 3, then 2 &lt; 3, so False. A Nothing value1 fails at Split with NullReferenceException.
    ''' </summary>
    Private Function VersionCompare(ByVal value1 As String, ByVal value2 As String) As Boolean
        Dim array1() As String = value1.Split("."c)
        Dim array2() As String = value2.Split("."c)
        Dim i As Integer
        Dim v1 As Integer, v2 As Integer
        For i = 0 To array2.Length - 1
            ' Parts are aligned from the right: with equal part counts j equals i. If value1 has
            ' more parts, its extra leading parts are never examined. If it has fewer, j starts
            ' negative and array1(j) throws IndexOutOfRangeException.
            Dim j As Integer = i + array1.Length - array2.Length
            ' A non-integer part reached by the loop makes the result False, so that feature reads
            ' as unavailable.
            If Not Integer.TryParse(array1(j), v1) Then
                Return False
            End If
            If Not Integer.TryParse(array2(i), v2) Then
                Return False
            End If
            If v1 > v2 Then
                Return True
            End If
            If v1 < v2 Then
                Return False
            End If
        Next
        ' Every compared part matched, and equality counts as available.
        Return True
    End Function

End Class
