' Exposes a controller of one or more force plates to the rest of the program. The constructor
' starts a background thread that runs MainLoop until StopLoop sets endFlag. Meanwhile the public
' methods change SystemStatus, send text commands and check their replies, and queue failures as
' ERR codes in sysErrorList. A measurement runs Connect, which only sets SEARCH, then Start once
' the status is IDLE; GetData then takes fixed-size blocks out of the shared dataBuffer ring while
' DataCount is above zero. Per-plate values are read from the Device objects in devices by index,
' and setters pass only changed values on to the Set* methods.
Imports FT

Partial Public Class FP
    'FP Const values
    Public Const BYTES_PER_DATA As Integer = 16 \ 8
    'データ範囲
    Public Const DAC_DATA_MIN As Integer = -32768
    ''' <summary>
    ''' These are the signed 16-bit limits, matching the 2-byte samples above.
    ''' </summary>
    Public Const DAC_DATA_MAX As Integer = 32767

    ''' <summary>
    ''' The DAC gain range 0 to 65535 is the full unsigned 16-bit span.
    ''' </summary>
    Public Const DAC_GAIN_MIN As Integer = 0
    Public Const DAC_GAIN_MAX As Integer = 65535
    Public Const DAC_OFFSET_MIN As Integer = 0
    ''' <summary>
    ''' The DAC offset range is narrower than the gain range, topping out at 8192.
    ''' </summary>
    Public Const DAC_OFFSET_MAX As Integer = 8192

    'FP PRIVATE Const values
    Private Const DEVICE_NAME As String = "FORCEPLATE CONTROLLER"

    'タイムアウト
    Private Const TX_TIMEOUT As Integer = 10000  '書込みタイムアウト時間[ms]
    ''' <summary>
    ''' Both transfer timeouts are 10000 ms.
    ''' </summary>
    Private Const RX_TIMEOUT As Integer = 10000  '読込みタイムアウト時間[ms]
    Private Const LATENCY As Byte = 2            '読込みレイテンシタイム[ms]
    ''' <summary>
    ''' 1024 * 64 gives a receive buffer of 65536 bytes.
    ''' </summary>
    Private Const IN_BUFFER_SIZE As Integer = 1024 * 64 'FT受信バッファバイト

    ''' <summary>
    ''' These are sleep times in ms, 1 while measuring and 10 while idle.
    ''' </summary>
    Private Const MEASURE_SLEEP_TIME As Integer = 1
    Private Const IDLE_SLEEP_TIME As Integer = 10

    Private Const STANDARD_REPLY_TIMEOUT As Integer = 1000  '標準返信タイムアウト時間[ms]
    ''' <summary>
    ''' With STANDARD_REPLY_TIMEOUT at 1000, 1000 \ 1000 is 1, so WAKE_TIMEOUT is 20000. If the
    ''' standard timeout were raised above 1000, the integer division would give 0 and this product
    ''' would become 0.
    ''' </summary>
    Private Const WAKE_TIMEOUT As Integer = 20000 * (1000 \ STANDARD_REPLY_TIMEOUT) 'WAKE返信タイムアウト時間[ms]
    ''' <summary>
    ''' By the same arithmetic, IDLE_TIMEOUT is 10000 * 1 = 10000.
    ''' </summary>
    Private Const IDLE_TIMEOUT As Integer = 10000 * (1000 \ STANDARD_REPLY_TIMEOUT)  'IDLE返信タイムアウト時間[ms]
    Private Const TX_WAIT_TIME As Integer = 0 'Tx待ち時間
    Private Const RETRY_COUNT As Integer = 10    'FT再試行回数
    'End Const values

    'FP PRIVATE variables
    Private dev As FT.FT            'FT関連
    ''' <summary>
    ''' The thread is created in the field initializer but not started until New runs. It runs
    ''' MainLoop.
    ''' </summary>
    Private mainLoopThread As New Threading.Thread(AddressOf MainLoop)  'Cqフラグチェックスレッド
    ''' <summary>
    ''' Marks that a command is in flight, so other code can avoid interleaving traffic on the link.
    ''' </summary>
    Private isCommandSending As Boolean = False  'コマンド送信中フラグ

    ''' <summary>
    ''' sysStatus is this object's own state. rmtStatus holds the state last reported by the remote
    ''' unit; Zero copies it into sysStatus only after a successful status read.
    ''' </summary>
    Private sysStatus As SYSTEM_STATUS = SYSTEM_STATUS.UNDETERMINED 'FPステータスフラグ
    Private rmtStatus As SYSTEM_STATUS = SYSTEM_STATUS.UNDETERMINED 'レモートフラグ
    'レモート用FP変数
    Private rmtHandle As Integer                'FPのユニークハンドル
    ''' <summary>
    ''' Holds one Device per plate; every indexed accessor casts an element of this list to Device.
    ''' rmtFpCount, which Count returns, is kept separately and Disconnect sets it back to 0.
    ''' </summary>
    Private devices As ArrayList                'デバイス用配列
    Private rmtFpCount As Integer = 0           'デバイス用配列の要素数
    Private rmtSps As SPS = SPS.SPS_10K         'フレーム数
    Private rmtRange As RNG = RNG.RANGE_1       'レンジ
    Private rmtFpStart As Integer = 0           'FP開始番号
    Private rmtFpEnd As Integer = 0             'FP終了番号
    Private rmtFpMax As Integer = 0             'FP最大番号
    Private rmtNdFrom As Integer = 0            'ND開始番号
    Private rmtNdTo As Integer = 0              'ND終了番号
    Private rmtTimer As Integer = 0             'タイマー周期
    Private rmtSerial As Integer = 0            'レモートシリアル
    Private rmtVersion As String = ""           'FP Version
    Private rmtRevision As String = ""          'FP Revision

    ''' <summary>
    ''' Written by StopLoop and read by the background loop; setting it alone does not wait for the
    ''' thread to finish.
    ''' </summary>
    Private endFlag As Boolean = False          'ステータス遷移ループ終了フラグ
    Private appBase As New Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase   'アプリケーション情報

    ''' <summary>
    ''' Both error lists are FIFO queues. SystemError and RmtError remove and return the oldest
    ''' entry.
    ''' </summary>
    Private sysErrorList As New ArrayList   'システムエラー用配列
    Private rmtErrorList As New ArrayList   'レモートエラー用配列
    'End FP PRIVATE variables

    'DATA 関連変数
    Private isStarted As Boolean = False    'データ受取り開始フラグ
    Private isStoped As Boolean = False     'データ受取り停止フラグ
    ''' <summary>
    ''' Default size is 3,600,000 bytes. It is used as a ring of equal-size blocks that GetData
    ''' reads in order, and BufferByteCount can reallocate it.
    ''' </summary>
    Private dataBuffer(3600000 - 1) As Byte '取り込みデータバッファ
    ''' <summary>
    ''' Counts whole blocks waiting to be read, not bytes. GetData decrements it by one per call.
    ''' </summary>
    Private dtCount As Integer = 0          'バッファに格納されたデータ列数
    Private dataReadPointer As Integer = 0  'データ読み込みアドレス
    Private dataWritePointer As Integer = 0 'データ書込みアドレス
    Private isBufferOver As Boolean = False 'バッファフルフラグ
    Private mMode As MEASURE_MODE = MEASURE_MODE.MEASURE_MODE_INT   'FPモード

    Private _nowDataBuffer As Byte()
    Private _isNowUpdated As Boolean

    ''' <summary>
    ''' Stays at 100; Start and GetData also use a fixed 100 blocks-per-plate factor in NOW mode
    ''' instead of Matome.
    ''' </summary>
    Private rmtMatome As Integer = 100
    Private _isRmt12chInAvailable As Boolean = False
    Private _isRmt120_240HzAvailable As Boolean = False
    Private _isRmtNowAvailable As Boolean = False

    ''' <summary>
    ''' Both capabilities use the same version threshold string.
    ''' </summary>
    Const SPS120_240HzAvailableVersion = "3.3.0"
    Const NowAvailableVersion = "3.3.0"

    'End DATA 関連変数

    Public Sub New()
        ' The FT instance must exist before the loop starts, because the loop thread may use dev
        ' as soon as it is started.
        dev = New FT.FT
        ' The thread starts as soon as the object is built, so the loop is already running by the
        ' time the caller gets the instance.
        mainLoopThread.Start()
    End Sub

    'FP 終了関数
    Public Sub StopLoop()
        ' Join blocks the caller until MainLoop returns. The loop must therefore check endFlag, or
        ' this call never returns.
        endFlag = True
        mainLoopThread.Join()
    End Sub

    ''' <summary>
    ''' Drains remote errors in rounds. Each round records RmtErrorCount, calls GetRmtError, and
    ''' stops with True once a round adds nothing. If the remote keeps reporting new errors for 20
    ''' rounds, it gives up and returns False. For example, counts of 0 then 3 then 3 return True on
    ''' the second round.
    ''' </summary>
    Public Function GetRmtAllError() As Boolean
        For j = 0 To 19
            Dim n As Integer = Me.RmtErrorCount
            If Not (GetRmtError()) Then '動作中にリモートの状態が変わるかもしれないため、関数呼び出し
                Return False    'リモートエラーの取得に失敗した時
            Else
                If n = Me.RmtErrorCount Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Only requests a connection and opens nothing itself. From UNDETERMINED, NO_RMT, IDLE, SLEEP
    ''' or STATUS_ERROR it moves to SEARCH and returns True. Any other status, such as MEASURE, is
    ''' left untouched and gives False.
    ''' </summary>
    Public Function Connect() As Boolean
        Select Case SystemStatus
            Case SYSTEM_STATUS.UNDETERMINED, SYSTEM_STATUS.NO_RMT, SYSTEM_STATUS.IDLE, SYSTEM_STATUS.SLEEP, SYSTEM_STATUS.STATUS_ERROR
                SystemStatus = SYSTEM_STATUS.SEARCH         'Connectされましたという意思表示
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub Disconnect()
        ' The closed FT object is replaced with a fresh one rather than left as Nothing, so later
        ' property reads like FTDLLVersion still have an object to call.
        dev.Close()
        dev = Nothing
        dev = New FT.FT
        rmtFpCount = 0      'デバイス配列の要素数を0に
    End Sub

    ''' <summary>
    ''' Arms a measurement, but only from IDLE. It resets the ring to empty and checks that one
    ''' block fits in dataBuffer. A block is bytes per plate per sample times Count times samples
    ''' per block. For example, 8CH with 2 plates and Matome 100 gives 16 * 2 * 100 = 3200 bytes,
    ''' and the default 3,600,000-byte buffer holds 1125 such blocks.
    ''' </summary>
    Public Function Start() As Boolean
        If SystemStatus = SYSTEM_STATUS.IDLE Then
            isStoped = False
            dtCount = 0 : dataReadPointer = 0 : dataWritePointer = 0
            isBufferOver = False
            Dim dtBytes As Integer

            If mMode = MEASURE_MODE.MEASURE_MODE_8CH Then
                dtBytes = 16 * Count * Matome
            ElseIf mMode = MEASURE_MODE.MEASURE_MODE_12CH Then
                dtBytes = 24 * Count * Matome
            ElseIf mMode = MEASURE_MODE.MEASURE_MODE_NOW Then
                ' NOW mode uses 12 bytes per plate and the fixed factor 100, whatever Matome is
                ' set to.
                dtBytes = 12 * Count * 100
            Else
                dtBytes = 12 * Count * Matome
            End If

            ' Only a single block that is larger than the whole buffer is rejected. In that case
            ' isStarted stays False.
            If dtBytes > dataBuffer.Length Then
                AddSystemError(ERR.BUFFER_ERROR)
                Return False
            End If
            isStarted = True
            Return True
        Else
            AddSystemError(ERR.START_ERROR)
            Return False
        End If
    End Function

    Public Sub StopMeasure()
        ' Only raises the flag; this method sends nothing to the device itself.
        isStoped = True
    End Sub

    ''' <summary>
    ''' Copies the oldest block into buffer and consumes it. The block size is recomputed from the
    ''' current mMode, Count and Matome, so these must not change between Start and reading, or the
    ''' read pointer will drift. The caller's buffer must hold at least one block.
    ''' </summary>
    Public Function GetData(ByRef buffer() As Byte) As Boolean
        If dtCount = 0 Then
            AddSystemError(ERR.NO_DATA)
            Return False
        End If

        Dim dtSize As Integer
        If mMode = MEASURE_MODE.MEASURE_MODE_8CH Then
            dtSize = 16 * Count * Matome
        ElseIf mMode = MEASURE_MODE.MEASURE_MODE_12CH Then
            dtSize = 24 * Count * Matome
        ElseIf mMode = MEASURE_MODE.MEASURE_MODE_NOW Then
            dtSize = 12 * Count * 100
        Else
            dtSize = 12 * Count * Matome
        End If

        Try
            ' If buffer is Nothing or too short, Array.Copy throws. The error is recorded and the
            ' block is not consumed, because dtCount and the pointer are updated only after a
            ' successful copy.
            Array.Copy(dataBuffer, dataReadPointer, buffer, 0, dtSize)
        Catch exp As Exception
            AddSystemError(ERR.EXCEPTION)
            Return False
        End Try

        dtCount -= 1
        dataReadPointer += dtSize

        ' The read pointer wraps to 0 when the next block would run past the end. With 3200-byte
        ' blocks and a 3,600,000-byte buffer, the 1125th read leaves the pointer at 3,600,000,
        ' which wraps to 0.
        If dataReadPointer + dtSize > dataBuffer.Length Then dataReadPointer = 0

        ' The method returns True whether or not isBufferOver is set.
        If isBufferOver Then
            Return True
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends ZERO and then asks the remote for its status. The call counts as successful only if
    ''' that status read works and reports ZERO. A failed status read leaves SystemStatus at IDLE,
    ''' which produces ZERO_ERROR.
    ''' </summary>
    Public Function Zero() As Boolean
        'IDLE状態以外では、コマンドを送れない
        If Not SystemStatus = SYSTEM_STATUS.IDLE Then
            AddSystemError(ERR.ILLEGAL_OPERATION)
            Return False
        End If

        SendCommand("ZERO")
        If GetRmtStatus(False) Then SystemStatus = rmtStatus
        If SystemStatus = SYSTEM_STATUS.ZERO Then
            Return True
        Else
            AddSystemError(ERR.ZERO_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Works like GetRmtAllError, but on one plate's Device.ErrorCount. A bad index, or a devices
    ''' list that is Nothing, throws inside the Try and is recorded as INDEX_ERROR.
    ''' </summary>
    Public Function GetFPAllError(ByVal deviceIndex As Integer) As Boolean
        For j = 0 To 19
            Try
                Dim n As Integer = CType(devices(deviceIndex), Device).ErrorCount
                If Not (GetFPError(CType(devices(deviceIndex), Device))) Then   '動作中にFPの状態が変わるかもしれないため、関数呼び出し
                    Return False    'リモートエラーの取得に失敗した時
                Else
                    If n = CType(devices(deviceIndex), Device).ErrorCount Then
                        Return True
                    End If
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                Return False
            End Try
        Next
        Return False
    End Function

    ''' <summary>
    ''' Each Rec method builds "FP_" plus the plate serial padded to four digits plus a suffix.
    ''' Serial 12 gives "FP_0012_IA_GAIN_REC". The method succeeds only on the exact matching _OK
    ''' reply. When GetCommandReply itself fails, it returns False without adding an error here.
    ''' </summary>
    Public Function FPGainRec(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_IA_GAIN_REC", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        ' The comparison is exact and case-sensitive; any other text, including an empty reply, is
        ' recorded as REPLY_ERROR.
        If reply = "GAIN_REC_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    Public Function FPDACRec(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_DAC_RECDATA", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "DAC_RECDATA_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    Public Function FPItfRec(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_RECCOEF", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "RECCOEF_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function
    'End 記録関数

    '3x3対応
    Public Function FPItfRec_3x3_1(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_RECITF_1", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "RECITF_1_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    Public Function FPItfRec_3x3_2(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_RECITF_2", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "RECITF_2_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    Public Function FPItfRec_3x3_3(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_RECITF_3", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "RECITF_3_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    Public Function FPItfRec_3x3_4(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_RECITF_4", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "RECITF_4_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The command uses the same serial prefix with suffix _RECITF_6X12.
    ''' </summary>
    Public Function FPItfRec_6x12(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_RECITF_6X12", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "RECITF_6X12_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function
    'End 3x3対応

    Public Function FPZeroTuningRec(ByVal deviceIndex As Integer) As Boolean
        Dim reply As String = ""
        Try
            If Not (GetCommandReply("FP_" & CType(devices(deviceIndex), Device).Serial.ToString("0000") & "_REC_ZEROTUNING", reply, False)) Then
                Return False
            End If
        Catch exp As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try

        If reply = "REC_ZEROTUNING_OK" Then
            Return True
        Else
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns rmtFpCount, not devices.Count. Start and GetData size their blocks from this value.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return rmtFpCount
        End Get
    End Property

    ''' <summary>
    ''' The setter is private, so callers can change the status only through Connect, Zero and the
    ''' class's own logic.
    ''' </summary>
    Public Property SystemStatus() As SYSTEM_STATUS
        Get
            Return sysStatus
        End Get
        Private Set(ByVal value As SYSTEM_STATUS)
            sysStatus = value
        End Set
    End Property

    Public ReadOnly Property SystemErrorCount() As Integer
        Get
            Return sysErrorList.Count
        End Get
    End Property

    ''' <summary>
    ''' Reading this property removes the error it returns, so reading it twice gives two different
    ''' entries. An empty queue yields ERR.NO_ERROR.
    ''' </summary>
    Public ReadOnly Property SystemError() As ERR
        Get
            If sysErrorList.Count > 0 Then
                Dim errCode As ERR = CType(sysErrorList(0), ERR)
                sysErrorList.RemoveRange(0, 1)
                Return errCode
            End If
            Return ERR.NO_ERROR
        End Get
    End Property

    Public ReadOnly Property RmtErrorCount() As Integer
        Get
            Return rmtErrorList.Count
        End Get
    End Property

    ''' <summary>
    ''' Also dequeues on read. An empty queue returns the text "NO_ERROR" rather than an empty
    ''' string.
    ''' </summary>
    Public ReadOnly Property RmtError() As String
        Get
            If RmtErrorCount > 0 Then
                Dim errText As String = CStr(rmtErrorList(0))
                rmtErrorList.RemoveAt(0)
                Return errText
            End If
            Return "NO_ERROR"
        End Get
    End Property

    Public ReadOnly Property DataCount() As Integer
        Get
            Return dtCount
        End Get
    End Property

    Public Property MeasureMode() As MEASURE_MODE
        Get
            Return mMode
        End Get
        Set(ByVal value As MEASURE_MODE)
            mMode = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is refused during MEASURE or EXT, or once isStarted is set. ReDim without
    ''' Preserve discards any buffered data, and a value of 0 gives an empty buffer.
    ''' </summary>
    Public Property BufferByteCount() As Integer
        Get
            Return dataBuffer.Length
        End Get
        Set(ByVal value As Integer)
            If SystemStatus = SYSTEM_STATUS.MEASURE Or SystemStatus = SYSTEM_STATUS.EXT Or isStarted Then
                AddSystemError(ERR.ILLEGAL_OPERATION)
                Return
            End If
            Try
                ReDim dataBuffer(value - 1)
            Catch exp As Exception
                AddSystemError(ERR.MEMORY_ERROR)
            End Try
        End Set
    End Property

    Public ReadOnly Property DLLVersion() As String
        Get
            ' This is the file version of the assembly containing this class, not of the host
            ' application.
            Return FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly().Location).FileVersion
        End Get
    End Property

    Public ReadOnly Property FTDLLVersion() As String
        Get
            Return dev.Version
        End Get
    End Property

    Public ReadOnly Property DeviceDriverVersion() As String
        Get
            Dim ver As String = ""
            dev.GetDriverVersion(ver)
            Return ver
        End Get
    End Property

    Public ReadOnly Property LibraryVersion() As String
        Get
            Dim ver As String = ""
            dev.GetLibraryVersion(ver)
            Return ver
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other setters, this one calls SetSps even when the value is unchanged.
    ''' </summary>
    Public Property Freq() As SPS
        Get
            Return rmtSps
        End Get
        Set(ByVal value As SPS)
            SetSps(value)
        End Set
    End Property

    Public Property Range() As RNG
        Get
            Return rmtRange
        End Get
        Set(ByVal value As RNG)
            ' These setters skip the Set* call when the value already matches the cached one, so
            ' unchanged values send nothing.
            If rmtRange <> value Then
                SetRange(value)
            End If
        End Set
    End Property

    Public Property FPStart() As Integer
        Get
            Return rmtFpStart
        End Get
        Set(ByVal value As Integer)
            If rmtFpStart <> value Then
                SetFpStart(value)
            End If
        End Set
    End Property

    Public Property FPEnd() As Integer
        Get
            Return rmtFpEnd
        End Get
        Set(ByVal value As Integer)
            If rmtFpEnd <> value Then
                SetFpEnd(value)
            End If
        End Set
    End Property

    Public Property FPMax() As Integer
        Get
            Return rmtFpMax
        End Get
        Set(ByVal value As Integer)
            If rmtFpMax <> value Then
                SetFpMax(value)
            End If
        End Set
    End Property

    Public Property NDFrom() As Integer
        Get
            Return rmtNdFrom
        End Get
        Set(ByVal value As Integer)
            If rmtNdFrom <> value Then
                SetNdFrom(value)
            End If
        End Set
    End Property

    Public Property NdTo() As Integer
        Get
            Return rmtNdTo
        End Get
        Set(ByVal value As Integer)
            If rmtNdTo <> value Then
                SetNdTo(value)
            End If
        End Set
    End Property

    Public Property RemoteSerial() As Integer
        Get
            Return rmtSerial
        End Get
        Set(ByVal value As Integer)
            If rmtSerial <> value Then
                SetRmtSerial(value)
            End If
        End Set
    End Property

    Public ReadOnly Property RemoteVersion() As String
        Get
            Return rmtVersion
        End Get
    End Property

    Public Property RemoteRevision() As String
        Get
            Return rmtRevision
        End Get
        Set(ByVal value As String)
            If rmtRevision <> value Then
                SetRmtRevision(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the default property, so fp(i) returns plate i's serial. A bad index records
    ''' INDEX_ERROR and returns 0, because serial is never assigned in that case.
    ''' </summary>
    Default Public Property FPSerial(ByVal deviceIndex As Integer) As Integer
        Get
            Dim serial As Integer
            Try
                serial = CType(devices(deviceIndex), Device).Serial
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
            Return serial
        End Get
        Set(ByVal value As Integer)
            Try
                If CType(devices(deviceIndex), Device).Serial <> value Then
                    SetFPSerial(deviceIndex, value)
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' On a bad index this returns 0, which cannot be told apart from a plate with no errors
    ''' without checking SystemErrorCount.
    ''' </summary>
    Public ReadOnly Property FPErrorCount(ByVal deviceIndex As Integer) As Integer
        Get
            Dim n As Integer
            Try
                n = CType(devices(deviceIndex), Device).ErrorCount
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
            Return n
        End Get
    End Property

    ''' <summary>
    ''' A bad index returns an empty string and records INDEX_ERROR. FPVersion, FPRevision and
    ''' FPType follow the same pattern.
    ''' </summary>
    Public ReadOnly Property FPError(ByVal deviceIndex As Integer) As String
        Get
            Dim description As String
            Try
                description = CType(devices(deviceIndex), Device).ErrorDescription
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                description = ""
            End Try
            Return description
        End Get
    End Property

    Public ReadOnly Property FPVersion(ByVal deviceIndex As Integer) As String
        Get
            Dim ver As String
            Try
                ver = CType(devices(deviceIndex), Device).Version
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                ver = ""
            End Try
            Return ver
        End Get
    End Property

    Public Property FPRevision(ByVal deviceIndex As Integer) As String
        Get
            Dim rev As String
            Try
                rev = CType(devices(deviceIndex), Device).Revision
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                rev = ""
            End Try
            Return rev
        End Get
        Set(ByVal value As String)
            Try
                If CType(devices(deviceIndex), Device).Revision <> value Then
                    SetFPRevision(CType(devices(deviceIndex), Device), value)
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

    Public Property FPType(ByVal deviceIndex As Integer) As String
        Get
            Dim typeName As String
            Try
                typeName = CType(devices(deviceIndex), Device).Type
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                typeName = ""
            End Try
            Return typeName
        End Get
        Set(ByVal value As String)
            Try
                If CType(devices(deviceIndex), Device).Type <> value Then
                    SetFPType(CType(devices(deviceIndex), Device), value)
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Gain is looked up per range, amplifier stage and input channel through the Device's indexer.
    ''' A bad index returns -1 as a sentinel.
    ''' </summary>
    Public Property FPGain(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal stage As AMP_STAGE, ByVal ch As CH_IN) As Integer
        Get
            Dim gain As Integer
            Try
                gain = CType(devices(deviceIndex), Device)(range, stage, ch)
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                gain = -1
            End Try
            Return gain
        End Get
        Set(ByVal value As Integer)
            Try
                ' Any exception raised while reading or setting, not only a bad index, is recorded
                ' as INDEX_ERROR.
                If CType(devices(deviceIndex), Device)(range, stage, ch) <> value Then
                    SetFPGain(CType(devices(deviceIndex), Device), range, stage, ch, value)
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' This two-argument overload defaults to voltage output mode and forwards to the
    ''' three-argument form.
    ''' </summary>
    Public Property FPDACOffset(ByVal deviceIndex As Integer, ByVal ch As CH_OUT) As Integer
        Get
            Return FPDACOffset(deviceIndex, ch, OUT_MODE.OUT_MODE_VOLTAGE)
        End Get
        Set(ByVal value As Integer)
            FPDACOffset(deviceIndex, ch, OUT_MODE.OUT_MODE_VOLTAGE) = value
        End Set
    End Property

    Public Property FPDACOffset(ByVal deviceIndex As Integer, ByVal ch As CH_OUT, ByVal mode As OUT_MODE) As Integer
        Get
            Dim offset As Integer
            Try
                ' A failed lookup returns -1, which lies outside the valid DAC_OFFSET range of 0
                ' to 8192.
                offset = CType(devices(deviceIndex), Device).DACOffset(mode, ch)
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                offset = -1
            End Try
            Return offset
        End Get
        Set(ByVal value As Integer)
            Try
                If CType(devices(deviceIndex), Device).DACOffset(mode, ch) <> value Then
                    SetFPDACOffset(CType(devices(deviceIndex), Device), mode, ch, value)
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' This two-argument overload also defaults to OUT_MODE_VOLTAGE.
    ''' </summary>
    Public Property FPDACGain(ByVal deviceIndex As Integer, ByVal ch As CH_OUT) As Integer
        Get
            Return FPDACGain(deviceIndex, ch, OUT_MODE.OUT_MODE_VOLTAGE)
        End Get
        Set(ByVal value As Integer)
            FPDACGain(deviceIndex, ch, OUT_MODE.OUT_MODE_VOLTAGE) = value
        End Set
    End Property

    Public Property FPDACGain(ByVal deviceIndex As Integer, ByVal ch As CH_OUT, ByVal mode As OUT_MODE) As Integer
        Get
            Dim gain As Integer
            Try
                ' The lookup keys on mode first, then channel, the reverse of this property's
                ' argument order.
                gain = CType(devices(deviceIndex), Device).DACGain(mode, ch)
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
                gain = -1
            End Try
            Return gain
        End Get
        Set(ByVal value As Integer)
            Try
                ' The new gain is not checked against DAC_GAIN_MIN or DAC_GAIN_MAX before being
                ' passed to SetFPDACGain.
                If CType(devices(deviceIndex), Device).DACGain(mode, ch) <> value Then
                    SetFPDACGain(CType(devices(deviceIndex), Device), mode, ch, value)
                End If
            Catch exp As Exception
                AddSystemError(ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

End Class
