' Exposes per-device settings by index and runs the background loop that drives the connected
' unit. Each accessor casts an entry of devices to Device. Any exception is recorded through
' AddSystemError as INDEX_ERROR, and the accessor falls back to -1 or False. Most setters send
' only when the cached value differs. MainLoop dispatches on SystemStatus to SearchTask (search,
' USB setup, remote parameters, device parameters, error fetch, then IDLE), to the MeasureTask
' state machine, or to periodic range and status polls. These parts share SystemStatus, the
' isStarted and isStoped flags, isCommandSending, the dataBuffer ring with dataWritePointer and
' dtCount, and _nowDataBuffer with _isNowUpdated.
Option Strict On
Option Explicit On 
Imports FT

Partial Public Class FP

    ''' <summary>
    ''' The setter returns without sending when the cached table entry already equals value,
    ''' compared exactly as Single. Exceptions are caught and logged as INDEX_ERROR, whether from a
    ''' bad deviceIndex, from devices being Nothing after a search found no FP, or from inside
    ''' SetFPItf_3x3_2 itself.
    ''' </summary>
    Public Sub set_FPItf_3x3_2(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single)
        Try
            If CType(devices(deviceIndex), Device).Itf_3x3_2(range, pos) <> value Then
                SetFPItf_3x3_2(CType(devices(deviceIndex), Device), range, pos, value)
            End If
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub
    ''' <summary>
    ''' Returns -1 when the lookup throws, so the caller sees the same result as a stored value of
    ''' -1.
    ''' </summary>
    Public Function get_FPItf_3x3_3(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer) As Single
        Dim value As Single
        Try
            value = CType(devices(deviceIndex), Device).Itf_3x3_3(range, pos)
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            value = -1
        End Try
        Return value
    End Function
    ''' <summary>
    ''' Same compare-then-send pattern as set_FPItf_3x3_2, applied to the third table.
    ''' </summary>
    Public Sub set_FPItf_3x3_3(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single)
        Try
            If CType(devices(deviceIndex), Device).Itf_3x3_3(range, pos) <> value Then
                SetFPItf_3x3_3(CType(devices(deviceIndex), Device), range, pos, value)
            End If
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub
    Public Function get_FPItf_3x3_4(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer) As Single
        Dim value As Single
        Try
            value = CType(devices(deviceIndex), Device).Itf_3x3_4(range, pos)
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            value = -1
        End Try
        Return value
    End Function
    Public Sub set_FPItf_3x3_4(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single)
        Try
            If CType(devices(deviceIndex), Device).Itf_3x3_4(range, pos) <> value Then
                SetFPItf_3x3_4(CType(devices(deviceIndex), Device), range, pos, value)
            End If
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub
    ''' <summary>
    ''' Reports the capability flag held on the Device. A failed lookup reads as not available.
    ''' </summary>
    Public Function get_Is6x12Available(ByVal deviceIndex As Integer) As Boolean
        Dim value As Boolean
        Try
            value = CType(devices(deviceIndex), Device).Is6x12Available
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            value = False
        End Try
        Return value
    End Function
    Public Function get_Is6x12Enable(ByVal deviceIndex As Integer) As Boolean
        Dim value As Boolean
        Try
            value = CType(devices(deviceIndex), Device).Is6x12
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            value = False
        End Try
        Return value
    End Function
    ''' <summary>
    ''' A change request for the 6x12 mode is forwarded only when it differs from the cached Is6x12
    ''' flag.
    ''' </summary>
    Public Sub set_Is6x12Enable(ByVal deviceIndex As Integer, ByVal value As Boolean)
        Try
            If CType(devices(deviceIndex), Device).Is6x12 <> value Then
                SetFP6x12Enable(CType(devices(deviceIndex), Device), value)
            End If
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub
    Public Function get_FPItf_6x12(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer) As Single
        Dim value As Single
        Try
            value = CType(devices(deviceIndex), Device).Itf_6x12(range, pos)
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            value = -1
        End Try
        Return value
    End Function
    Public Sub set_FPItf_6x12(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single)
        Try
            If CType(devices(deviceIndex), Device).Itf_6x12(range, pos) <> value Then
                SetFPItf_6x12(CType(devices(deviceIndex), Device), range, pos, value)
            End If
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub
    ''' <summary>
    ''' The zero-tuning value is keyed by range and input channel. It returns -1 when the lookup
    ''' throws.
    ''' </summary>
    Public Function get_FPZeroTuning(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal ch As CH_IN) As Integer
        Dim value As Integer
        Try
            value = CType(devices(deviceIndex), Device).ZeroTuning(range, ch)
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            value = -1
        End Try
        Return value
    End Function
    Public Sub set_FPZeroTuning(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal ch As CH_IN, ByVal value As Integer)
        Try
            If CType(devices(deviceIndex), Device).ZeroTuning(range, ch) <> value Then
                SetFPZeroTuning(CType(devices(deviceIndex), Device), range, ch, value)
            End If
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub

    ''' <summary>
    ''' Returns byte i of the latest instantaneous snapshot. MeasureTask sizes this buffer to 12
    ''' bytes per device when NOW mode starts. An index outside that size, or a call before it is
    ''' allocated, logs INDEX_ERROR and yields 0.
    ''' </summary>
    Public Function get_NowDataBuffer(ByVal i As Integer) As Byte
        Try
            Return _nowDataBuffer(i)
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' 瞬時のデータに更新があった時に True.プロパティへのアクセスでフラグは自動的にリセット
    ''' </summary>
    Public ReadOnly Property IsNowUpdated() As Boolean
        Get
            ' The flag is read and cleared in one step, so a second read returns False until
            ' MeasureTask stores the next snapshot.
            If _isNowUpdated Then
                _isNowUpdated = False
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Function get_Is120_240HzAvailable(ByVal deviceIndex As Integer) As Boolean
        Try
            Return CType(devices(deviceIndex), Device).Is120_240HzAvailable
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try
    End Function

    Public Function get_IsNowAvailable(ByVal deviceIndex As Integer) As Boolean
        Try
            Return CType(devices(deviceIndex), Device).IsNowAvailable
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This multiplier is used by MeasureTask to size each data block in the non-NOW modes.
    ''' </summary>
    Public ReadOnly Property Matome() As Integer
        Get
            Return rmtMatome
        End Get
    End Property

    Public ReadOnly Property IsRmt12chInAvailable() As Boolean
        Get
            Return _isRmt12chInAvailable
        End Get
    End Property

    Public ReadOnly Property IsRmt120_240HzAvailable() As Boolean
        Get
            Return _isRmt120_240HzAvailable
        End Get
    End Property

    Public ReadOnly Property IsRmtNowAvailable() As Boolean
        Get
            Return _isRmtNowAvailable
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other setters, this one sends every time, without comparing against a cached
    ''' value.
    ''' </summary>
    Public Sub set_IsFPTrigTest(ByVal deviceIndex As Integer, ByVal value As Boolean)
        Try
            SetFPTrigTest(CType(devices(deviceIndex), Device), value)
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
        End Try
    End Sub

    ''' <summary>
    ''' メインループ
    ''' </summary>
    Private Sub MainLoop()
        ' searchState and measureState live across loop iterations. The error branches reset them
        ' so the next search or measurement begins at its first step.
        Dim searchState As Integer = 0
        Dim measureState As MEASURE_STATE = MEASURE_STATE.SEND_START
        ' In IDLE, pollTimer splits time into 200 ms cycles. The range is queried once between 100
        ' and 200 ms, and the remote status is queried after 200 ms, after which the cycle
        ' restarts.
        Dim pollTimer As New Stopwatch
        Dim gettingRange As Boolean = False

        pollTimer.Start()

        Do
            appBase.DoEvents()
            Select Case SystemStatus
                Case SYSTEM_STATUS.UNDETERMINED   '初期段階不定
                    System.Threading.Thread.Sleep(IDLE_SLEEP_TIME)
                Case SYSTEM_STATUS.IDLE   '待機
                    System.Threading.Thread.Sleep(IDLE_SLEEP_TIME)
                    ' isStarted is raised elsewhere. MeasureTask's SEND_START clears it and
                    ' switches SystemStatus, so the loop moves on to the measuring branch.
                    If isStarted Then
                        MeasureTask(measureState)
                    Else
                        measureState = MEASURE_STATE.SEND_START

                        ' Example: at 150 ms with no command in flight, GetRange runs, and if it
                        ' succeeds gettingRange blocks a repeat until the timer restarts. If it
                        ' fails, it is retried on the next pass while still inside the window.
                        If (pollTimer.ElapsedMilliseconds > 100) AndAlso (pollTimer.ElapsedMilliseconds <= 200) AndAlso (gettingRange = False) Then
                            If isCommandSending = False Then
                                If GetRange() Then
                                    gettingRange = True
                                End If
                            End If

                        ElseIf pollTimer.ElapsedMilliseconds > 200 Then
                            If isCommandSending = False Then
                                ' A successful status poll hands the remote's reported status to
                                ' SystemStatus, which can move the loop into another branch.
                                If GetRmtStatus(False) Then
                                    SystemStatus = rmtStatus
                                End If
                            End If
                            ' The timer restarts even when the poll was skipped because a command
                            ' was being sent, so that cycle simply has no status check.
                            pollTimer.Reset()
                            pollTimer.Start()
                            gettingRange = False
                        End If
                    End If

                ' Each pass in a measuring status sleeps and then advances MeasureTask by exactly
                ' one state.
                Case SYSTEM_STATUS.MEASURE, SYSTEM_STATUS.MEASURE_8CH, SYSTEM_STATUS.MEASURE_12CH, SYSTEM_STATUS.MEASURE_NOW, SYSTEM_STATUS.EXT, SYSTEM_STATUS.LEVEL '計測中
                    System.Threading.Thread.Sleep(MEASURE_SLEEP_TIME)
                    MeasureTask(measureState)
                Case SYSTEM_STATUS.SEARCH   'サーチ中
                    System.Threading.Thread.Sleep(1)
                    ' Each pass runs a single search stage, with a 1 ms pause between stages.
                    SearchTask(searchState)
                ' ZERO, SLEEP and UNKNOWN drop any progress. Every 200 ms the receive buffer is
                ' cleared and the status is re-polled, and an adopted status lets the loop leave
                ' this branch.
                Case SYSTEM_STATUS.ZERO, SYSTEM_STATUS.SLEEP, SYSTEM_STATUS.UNKNOWN   'その他エラーなど
                    System.Threading.Thread.Sleep(IDLE_SLEEP_TIME)
                    searchState = 0
                    measureState = MEASURE_STATE.SEND_START
                    isStarted = False
                    If pollTimer.ElapsedMilliseconds > 200 Then
                        If isCommandSending = False Then
                            dev.ClearBuffer()
                            If GetRmtStatus(True) Then
                                SystemStatus = rmtStatus
                            End If
                        End If
                        pollTimer.Reset()
                        pollTimer.Start()
                    End If


                ' Statuses not listed above, such as NO_RMT or STATUS_ERROR from SearchTask, only
                ' reset progress and poll nothing. Leaving them depends on SystemStatus being
                ' changed from outside.
                Case Else '上記以外
                    System.Threading.Thread.Sleep(IDLE_SLEEP_TIME)
                    searchState = 0
                    measureState = MEASURE_STATE.SEND_START
                    isStarted = False
            End Select

            ' endFlag is checked only after a full iteration, so shutdown waits for the current
            ' sleep and task step.
            If endFlag Then Exit Do

        Loop
    End Sub

    ''' <summary>
    ''' 計測コマンド制御
    ''' </summary>
    Private Sub MeasureTask(ByRef state As MEASURE_STATE)
        ' Static locals keep their values between calls on this instance, carrying the block
        ' length, check count, timeout and stopwatch from SEND_START into the later states.
        Static sw As New Stopwatch
        Static dataLength As Integer = 0
        Static numOfDtCheck As Integer = 0
        Static measureTimeOut As Integer = STANDARD_REPLY_TIMEOUT

        ' A stop request takes effect at once except while a block is awaited or being read. For
        ' timed modes it lands at SEND_DT, after the current block is stored.
        If isStoped = True And state <> MEASURE_STATE.WAIT_DATA And state <> MEASURE_STATE.GET_DATA Then state = MEASURE_STATE.STOP_MEASURE
        Select Case state
            Case MEASURE_STATE.SEND_START

                ' Bytes per block depend on the mode. Example: 8CH with Count 2 and Matome 10
                ' gives 16*2*10 = 320 bytes. NOW uses a fixed 100 records, so Count 2 gives
                ' 12*2*100 = 2400.
                If mMode = MEASURE_MODE.MEASURE_MODE_8CH Then
                    dataLength = 1 * 16 * Count * Matome
                Else
                    If mMode = MEASURE_MODE.MEASURE_MODE_12CH Then
                        dataLength = 1 * 24 * Count * Matome
                    Else
                        If mMode = MEASURE_MODE.MEASURE_MODE_NOW Then
                            dataLength = 1 * 12 * Count * 100
                        Else
                            dataLength = 1 * 12 * Count * Matome
                        End If

                    End If
                End If


                ' numOfDtCheck is the number of whole blocks that fit in dataBuffer, e.g. 32000 /
                ' 320 = 100. The integer division relies on dataLength being positive, and
                ' SearchTask refuses a Count of 0.
                numOfDtCheck = dataBuffer.Length \ dataLength

                If mMode = MEASURE_MODE.MEASURE_MODE_NOW Then
                    ReDim _nowDataBuffer(0 To 12 * Count - 1)
                    _isNowUpdated = False
                End If


                ' NOW mode allows 2000 ms. Otherwise slower sample rates get longer timeouts, e.g.
                ' SPS_1K gives 2000 ms and SPS_250 gives 8000 ms. A rate not listed keeps the
                ' previous Static value.
                If mMode = MEASURE_MODE.MEASURE_MODE_NOW Then
                    '瞬時の場合

                    measureTimeOut = 2000
                Else
                    Select Case Freq
                        Case SPS.SPS_10K
                            measureTimeOut = 1 * 200
                        Case SPS.SPS_5K
                            measureTimeOut = 1 * 400
                        Case SPS.SPS_2K5
                            measureTimeOut = 1 * 800
                        Case SPS.SPS_1K
                            measureTimeOut = 1 * 2000
                        Case SPS.SPS_500
                            measureTimeOut = 1 * 4000
                        Case SPS.SPS_250
                            measureTimeOut = 1 * 8000
                        Case SPS.SPS_240
                            measureTimeOut = 1 * 2000
                        Case SPS.SPS_120
                            measureTimeOut = 1 * 2000
                    End Select

                End If
                ' The stopwatch is zeroed, and only INT, 8CH, 12CH and NOW start it. EXT and LEVEL
                ' leave it at 0, so the WAIT_DATA timeout cannot fire while they wait for a
                ' trigger.
                sw.Stop()
                sw.Reset()

                ' Stale bytes are dropped so that DataByteCount in WAIT_DATA counts only the reply
                ' to this start command.
                If DataByteCount > 0 Then
                    dev.ClearBuffer()
                End If

                Select Case mMode

                    Case MEASURE_MODE.MEASURE_MODE_INT
                        SendCommand("START")
                        SystemStatus = SYSTEM_STATUS.MEASURE
                        sw.Start()
                    Case MEASURE_MODE.MEASURE_MODE_EXT
                        SendCommand("EXT")
                        SystemStatus = SYSTEM_STATUS.EXT
                    Case MEASURE_MODE.MEASURE_MODE_LEVEL
                        SendCommand("LEVEL")
                        SystemStatus = SYSTEM_STATUS.LEVEL
                    Case MEASURE_MODE.MEASURE_MODE_8CH
                        SendCommand("MODE8AX")
                        SystemStatus = SYSTEM_STATUS.MEASURE_8CH
                        sw.Start()
                    Case MEASURE_MODE.MEASURE_MODE_12CH
                        SendCommand("MODE12AX")
                        SystemStatus = SYSTEM_STATUS.MEASURE_12CH
                        sw.Start()
                    Case MEASURE_MODE.MEASURE_MODE_NOW
                        SendCommand("MODE_NOW")
                        SystemStatus = SYSTEM_STATUS.MEASURE_NOW
                        sw.Start()
                    Case Else

                End Select
                ' Clearing isStarted stops the IDLE branch from restarting the measurement once
                ' this run returns to IDLE.
                state = MEASURE_STATE.WAIT_DATA
                isStarted = False
            Case MEASURE_STATE.WAIT_DATA
                ' An exact byte count is required. Fewer bytes mean keep waiting until the
                ' timeout. More bytes log DATA_COUNT_ERROR and set UNKNOWN, which MainLoop handles
                ' by re-polling the status.
                If DataByteCount = dataLength Then
                    state = MEASURE_STATE.GET_DATA
                    ' A trigger-based run reports MEASURE once its first block has arrived.
                    If SystemStatus = SYSTEM_STATUS.EXT Or SystemStatus = SYSTEM_STATUS.LEVEL Then
                        SystemStatus = SYSTEM_STATUS.MEASURE
                    End If

                ElseIf DataByteCount > dataLength Then
                    AddSystemError(ERR.DATA_COUNT_ERROR)
                    SystemStatus = SYSTEM_STATUS.UNKNOWN
                Else
                    ' On timeout the state stays WAIT_DATA, but the UNKNOWN branch of MainLoop
                    ' resets measureState to SEND_START.
                    If sw.ElapsedMilliseconds > measureTimeOut Then
                        sw.Stop()
                        AddSystemError(ERR.MEASURE_TIMEOUT)
                        SystemStatus = SYSTEM_STATUS.UNKNOWN
                    End If
                    ' While an EXT or LEVEL run waits for a trigger, a stop request is accepted
                    ' here, because data may never arrive.
                    If sysStatus = SYSTEM_STATUS.EXT Or sysStatus = SYSTEM_STATUS.LEVEL Then
                        If isStoped = True Then state = MEASURE_STATE.STOP_MEASURE
                    End If
                End If
            Case MEASURE_STATE.GET_DATA

                ' Once the blocks written reach the buffer's capacity, BUFFER_OVERFLOW is logged a
                ' single time while isBufferOver stays True.
                If dtCount >= numOfDtCheck And isBufferOver = False Then
                    isBufferOver = True
                    AddSystemError(ERR.BUFFER_OVERFLOW)
                End If

                Dim cmdBuffer(0 To dataLength - 1) As Byte

                ' A failed read leaves state at GET_DATA and switches SystemStatus to
                ' STATUS_ERROR, which MainLoop treats as a non-measuring status.
                If dev.ReadData(cmdBuffer, dataLength) = False Then

                    AddSystemError(ERR.READ_DATA_ERROR)
                    SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                    Exit Sub

                End If

                If mMode <> MEASURE_MODE.MEASURE_MODE_NOW Then
                    Try
                        ' The block is appended to the ring buffer at dataWritePointer, and
                        ' dtCount counts the stored blocks.
                        Array.Copy(cmdBuffer, 0, dataBuffer, dataWritePointer, dataLength)

                    Catch ex As Exception
                        AddSystemError(ERR.EXCEPTION)
                        SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                        Exit Sub
                    End Try

                    dtCount = dtCount + 1
                    dataWritePointer = dataWritePointer + dataLength

                    ' The pointer wraps when the next block would not fit. With a 32000-byte
                    ' buffer and 320-byte blocks, the pointer reaches 32000, and 32000 + 320 >
                    ' 32000 sends it back to 0.
                    If dataWritePointer + dataLength > dataBuffer.Length Then
                        dataWritePointer = 0
                    End If
                Else

                    ' Each device's part of the NOW reply spans 100 records of 12 bytes, and only
                    ' its first record is kept. With Count 2, bytes 0-11 and 1200-1211 go to 0-11
                    ' and 12-23.
                    Dim sourceStartIndex As Integer = 0 'データコピー開始元インデックス
                    Dim destinationStartIndex As Integer = 0 'データコピー開始先インデックス
                    Dim fpIndex As Integer

                    For fpIndex = 0 To Count - 1
                        Try
                            Array.Copy(cmdBuffer, sourceStartIndex, _nowDataBuffer, destinationStartIndex, 12)
                        Catch ex As Exception
                            AddSystemError(ERR.EXCEPTION)
                            SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                            Exit Sub
                        End Try
                        sourceStartIndex = sourceStartIndex + 12 * 100
                        destinationStartIndex = destinationStartIndex + 12
                    Next

                    ' This signals IsNowUpdated that a complete snapshot for every device is
                    ' ready.
                    _isNowUpdated = True

                End If


                state = MEASURE_STATE.SEND_DT

            Case MEASURE_STATE.SEND_DT
                ' DT requests the next block, and the stopwatch restarts so each block gets its
                ' own timeout.
                SendCommand("DT")
                sw.Reset()
                sw.Start()
                state = MEASURE_STATE.WAIT_DATA

            Case MEASURE_STATE.STOP_MEASURE
                sw.Stop()
                ' After STOP and a 500 ms pause the run returns to IDLE with state and stop flag
                ' reset, ready for a new start.
                SendCommand("STOP")
                Wait(500)
                SystemStatus = SYSTEM_STATUS.IDLE
                state = MEASURE_STATE.SEND_START
                isStoped = False
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' 検索関連制御
    ''' </summary>
    Private Sub SearchTask(ByRef state As Integer)
        ' Each call runs one stage. Success advances the stage. Failure sets NO_RMT or
        ' STATUS_ERROR, which MainLoop's fallback branch handles by resetting searchState to 0.
        Select Case state
            Case 0
                If Search() Then
                    state = state + 1
                Else

                    SystemStatus = SYSTEM_STATUS.NO_RMT
                    rmtStatus = SYSTEM_STATUS.UNDETERMINED

                End If

            Case 1
                If SetUSBParameters() Then
                    state = state + 1
                Else
                    SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                    rmtStatus = SYSTEM_STATUS.UNDETERMINED
                End If

            Case 2
                If GetRmtParameters() Then
                    ' A unit that reports no FP devices ends the search with devices set to
                    ' Nothing, so later accessors log INDEX_ERROR.
                    If Count > 0 Then
                        state = state + 1
                    Else
                        devices = Nothing
                        SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                        rmtStatus = SYSTEM_STATUS.UNDETERMINED
                        AddSystemError(ERR.NO_FP)
                    End If

                Else
                    SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                    rmtStatus = SYSTEM_STATUS.UNDETERMINED
                End If

            Case 3
                If GetDeviceParameters() Then
                    state = state + 1
                Else
                    SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                    rmtStatus = SYSTEM_STATUS.UNDETERMINED
                End If

            Case 4

                If GetRmtAllError() Then
                    state = state + 1
                Else
                    SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                    rmtStatus = SYSTEM_STATUS.UNDETERMINED
                End If

            ' Reached after stage 4 succeeds. It resets the stage counter and hands control to the
            ' idle polling.
            Case Else
                state = 0

                SystemStatus = SYSTEM_STATUS.IDLE

        End Select
    End Sub

    ''' <summary>
    ''' デバイスのサーチを行う
    ''' </summary>
    Private Function Search() As Boolean
        ' Any existing connection is closed before the device is searched by name.
        Call Disconnect()
        If dev.Search(DEVICE_NAME) Then
            Return True
        Else
            AddSystemError(ERR.SEARCH_ERROR)
            Return False
        End If

    End Function
    ''' <summary>
    ''' 内部で起きたエラーは内部で記録する
    ''' </summary>
    Private Sub AddSystemError(ByVal err As ERR)
        ' Every error is appended to the list. If the device no longer responds, SystemStatus
        ' becomes STATUS_ERROR, so even a failed accessor can halt the loop's activity.
        sysErrorList.Add(err)

        If dev.IsAlive = False Then
            SystemStatus = SYSTEM_STATUS.STATUS_ERROR
        End If

    End Sub

    ''' <summary>
    ''' USBデバイス初期化。
    ''' </summary>
    Function SetUSBParameters() As Boolean
        'USB Timeout設定
        If dev.SetTimeouts(RX_TIMEOUT, TX_TIMEOUT) = False Then
            AddSystemError(ERR.USB_ERROR)
            Return False
        End If

        'USB Bulk In Read インターバル設定
        If dev.SetInterval(LATENCY) = False Then
            AddSystemError(ERR.USB_ERROR)
            Return False
        End If

        'USB Bulk In Read Size設定
        If dev.SetInTransferSize(IN_BUFFER_SIZE) = False Then
            AddSystemError(ERR.USB_ERROR)
            Return False
        End If

        'コマンドレス波発生のため。
        dev.ReplyTimeout = STANDARD_REPLY_TIMEOUT '標準1000
        dev.TxWaitTime = TX_WAIT_TIME ' 標準10

        Return True
    End Function

    ''' <summary>
    ''' The remote must be IDLE, or be woken from SLEEP, or be forced idle from a measuring status.
    ''' Any other status fails. Then a fixed chain of queries runs, aborting at the first failure,
    ''' and GetFPCount supplies the Count that SearchTask checks.
    ''' </summary>
    Private Function GetRmtParameters() As Boolean


        If GetRmtStatus(False) = False Then Return False
        If rmtStatus = SYSTEM_STATUS.IDLE Then

        Else
            Select Case rmtStatus
                Case SYSTEM_STATUS.SLEEP

                    If WakeRmt() = False Then Return False

                Case SYSTEM_STATUS.MEASURE, SYSTEM_STATUS.MEASURE_8CH, SYSTEM_STATUS.MEASURE_12CH, SYSTEM_STATUS.EXT, SYSTEM_STATUS.LEVEL

                    If IdleRmt() = False Then Return False

                Case Else


                    Return False

            End Select
        End If

        If GetRmtSerial() = False Then Return False
        If GetRmtVersion() = False Then Return False
        If GetRmtRevision() = False Then Return False
        If GetSps() = False Then Return False
        If GetRange() = False Then Return False
        If GetFpStart() = False Then Return False
        If GetFpEnd() = False Then Return False
        If GetFpMax() = False Then Return False
        If GetNdFrom() = False Then Return False
        If GetNdTo() = False Then Return False
        If GetTimer() = False Then Return False
        If GetFPCount() = False Then Return False

        Return True
    End Function

    Private Function GetDeviceParameters() As Boolean
        ' The list is rebuilt in index order from each device's serial, so index i in the
        ' accessors matches device i. A failure partway leaves a list with only some entries
        ' filled in.
        devices = New ArrayList
        Dim deviceSerial As Integer

        For deviceIndex As Integer = 0 To Count - 1

            If GetFPSerial(deviceIndex, deviceSerial) = False Then
                Return False
            Else
                devices.Add(New Device(deviceSerial))
            End If

        Next

        ' Fixed per-device queries run first, then optional ones that depend on the Device
        ' capability flags.
        For Each fpDevice As Device In devices

            If GetFPVersion(fpDevice) = False Then Return False
            If GetFPRevision(fpDevice) = False Then Return False
            If GetFPType(fpDevice) = False Then Return False
            If GetFPGain(fpDevice) = False Then Return False
            If GetFPDACOffset(fpDevice) = False Then Return False
            If GetFPDACGain(fpDevice) = False Then Return False
            If GetFPDACZero(fpDevice) = False Then Return False
            If GetFPItf(fpDevice) = False Then Return False
            If GetFPTrigLevel(fpDevice) = False Then Return False
            If GetFPFs(fpDevice) = False Then Return False
            If GetFPPrf(fpDevice) = False Then Return False
            If GetFPTimePrf(fpDevice) = False Then Return False
            If GetFPA(fpDevice) = False Then Return False
            If GetFPB(fpDevice) = False Then Return False
            If GetFPAz0(fpDevice) = False Then Return False
            If GetFPAz0Enable(fpDevice) = False Then Return False
            If GetFPOutLimit(fpDevice) = False Then Return False
            If GetFPPosLimit(fpDevice) = False Then Return False
            If GetFPNegLimit(fpDevice) = False Then Return False
            If GetFPAverageCount(fpDevice) = False Then Return False
            If GetFPNpu(fpDevice) = False Then Return False

            If Is8x8Available(fpDevice) Then
                If GetFP8x8Enable(fpDevice) = False Then Return False
            End If


            If fpDevice.IsCurrentAvailable Then
                If GetFPOutMode(fpDevice) = False Then Return False
            End If
            If fpDevice.IsStartupAvailable Then
                If GetFPStartup(fpDevice) = False Then Return False
            End If
            If fpDevice.IsOldAvailable Then
                If GetFPOld(fpDevice) = False Then Return False
            End If
            If fpDevice.IsCalcModeAvailable Then
                If GetFPCalcMode(fpDevice) = False Then Return False
            End If

            ' The 12-channel capability gates both the enable flag and the four 3x3 interference
            ' tables.
            If fpDevice.Is12chInAvailable Then
                If GetFP12chEnable(fpDevice) = False Then Return False
            End If

            If fpDevice.Is12chInAvailable Then
                If GetFPItf_3x3_1(fpDevice) = False Then Return False
            End If
            If fpDevice.Is12chInAvailable Then
                If GetFPItf_3x3_2(fpDevice) = False Then Return False
            End If
            If fpDevice.Is12chInAvailable Then
                If GetFPItf_3x3_3(fpDevice) = False Then Return False
            End If
            If fpDevice.Is12chInAvailable Then
                If GetFPItf_3x3_4(fpDevice) = False Then Return False
            End If

            If fpDevice.Is6x12Available Then
                If GetFP6x12Enable(fpDevice) = False Then Return False
            End If

            If fpDevice.Is6x12Available Then
                If GetFPItf_6x12(fpDevice) = False Then Return False
            End If

            If fpDevice.IsZeroTuningAvailable Then
                If GetFPZeroTuning(fpDevice) = False Then Return False
            End If
        Next

        ' Error states are fetched last, by device index, once every device's parameters are
        ' loaded.
        For fpIndex As Integer = 0 To Count - 1

            If GetFPAllError(fpIndex) = False Then Return False

        Next

        Return True

    End Function

End Class
