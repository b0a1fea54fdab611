' Declares the enumerations the FP class uses for errors, system status, channels, sample rates
' and modes, plus private helpers that exchange text commands with a device through the shared dev
' object. Device commands are built as "FP_", a four-digit serial and an action. GetCommandReply
' sends each command and waits for the reply, retrying on failure. The reply text is then checked
' against the exact OK string expected. A failure is recorded with AddSystemError and an ERR
' value, and the method returns False, so callers must check the Boolean and then consult the
' error list.
Imports FT

Partial Public Class FP

#Region "Enum"
    ''' <summary>
    ''' Members take implicit values 0 to 23 in declaration order, as the trailing comments show, so
    ''' inserting a member shifts every later number.
    ''' </summary>
    Public Enum ERR
        NO_ERROR                '0
        SEARCH_ERROR            '1
        USB_ERROR               '2
        GET_RX_BYTECOUNT_ERROR  '3
        READ_DATA_ERROR         '4
        SEND_COMMAND_ERROR      '5
        REPLY_TIMEOUT           '6
        REPLY_ERROR             '7
        WAKE_ERROR              '8
        WAKE_TIMEOUT            '9
        IDLE_ERROR              '10
        IDLE_TIMEOUT            '11
        EXCEPTION               '12
        NO_FP                   '13
        INDEX_ERROR             '14
        START_ERROR             '15
        BUFFER_ERROR            '16
        BUFFER_OVERFLOW         '17
        MEASURE_TIMEOUT         '18
        DATA_COUNT_ERROR        '19
        NO_DATA                 '20
        ILLEGAL_OPERATION       '21
        MEMORY_ERROR            '22
        ZERO_ERROR              '23
    End Enum

    Public Enum STARTUP
        STARTUP_SLEEP
        STARTUP_WAKE
    End Enum

    Public Enum SYSTEM_STATUS
        UNDETERMINED    '0
        NO_RMT          '1
        SEARCH          '2
        IDLE            '3
        MEASURE         '4
        MEASURE_8CH     '5
        MEASURE_12CH    '6
        MEASURE_NOW     '7
        EXT             '8 外部トリガモード
        LEVEL           '9 レベルトリガモード
        ZERO            '10
        SLEEP           '11
        UNKNOWN         '12
        STATUS_ERROR    '13
    End Enum


    ''' <summary>
    ''' Each member's value equals the rate number it names, for example SPS_2K5 = 2500, so a cast
    ''' to Integer yields that number.
    ''' </summary>
    Public Enum SPS
        SPS_10K = 10000
        SPS_5K = 5000
        SPS_2K5 = 2500
        SPS_1K = 1000
        SPS_500 = 500
        SPS_250 = 250
        SPS_240 = 240
        SPS_120 = 120
    End Enum

    Public Enum CH_OUT
        Fx = 0
        Fy = 1
        Fz = 2
        Mx = 3
        My = 4
        Mz = 5
    End Enum

    ''' <summary>
    ''' These enum values do not follow the channel numbering the device expects; SetFPZeroTuning
    ''' maps them separately, so for example Y23 (3) is sent as 7.
    ''' </summary>
    Public Enum CH_IN
        X12 = 0
        X34 = 1
        Y14 = 2
        Y23 = 3
        Z1 = 4
        Z2 = 5
        Z3 = 6
        Z4 = 7
        X1 = 8
        Y1 = 9
        Y2 = 10
        X3 = 11
    End Enum

    ''' <summary>
    ''' SetFPZeroTuning sends range + 1, so RANGE_1 goes out as 1.
    ''' </summary>
    Public Enum RNG
        RANGE_1
        RANGE_2
        RANGE_3
    End Enum

    Public Enum OUT_MODE
        OUT_MODE_VOLTAGE
        OUT_MODE_CURRENT
    End Enum

    Public Enum AMP_STAGE
        STAGE1
        STAGE2
    End Enum

    Public Enum MEASURE_MODE
        MEASURE_MODE_INT
        MEASURE_MODE_EXT
        MEASURE_MODE_LEVEL
        MEASURE_MODE_8CH
        MEASURE_MODE_12CH
        MEASURE_MODE_NOW
    End Enum

    Private Enum MEASURE_STATE
        SEND_START  '0
        WAIT_DATA   '1
        GET_DATA    '2
        SEND_DT     '3
        STOP_MEASURE '4
    End Enum

    Public Enum CALC_MODE
        FP
        IN8_OUT6
        SELROZO_CLUTCH
    End Enum

#End Region 'Enum

#Region "Private メソッド"
#Region "FP"

    '********************************************************************************
    '
    'タイトル : SetFPZeroTuning
    '
    '機 能 : Middle Potのゼロ点調整を行う
    '
    '返り値 : True - 成功
    '        : False - 失敗
    '
    '引 数 : Device - FP / ch 
    '
    '機能説明 : ゼロ点調整を行う
    '
    '********************************************************************************
    Private Function SetFPZeroTuning(ByVal dv As Device, ByVal range As RNG, ByVal ch As CH_IN, ByVal value As Integer) As Boolean

        ' On a device without zero tuning, nothing is sent and the call counts as a success.
        If dv.IsZeroTuningAvailable = False Then
            Return True
        End If

        Dim achNo As Integer

        ' Every CH_IN member has a case, so Case Else is reached only for an integer cast to CH_IN
        ' outside the declared values.
        Select Case ch
            Case CH_IN.X1
                achNo = 0
            Case CH_IN.Y1
                achNo = 1
            Case CH_IN.Z1
                achNo = 2
            Case CH_IN.X12
                achNo = 3
            Case CH_IN.Y2
                achNo = 4
            Case CH_IN.Z2
                achNo = 5
            Case CH_IN.X3
                achNo = 6
            Case CH_IN.Y23
                achNo = 7
            Case CH_IN.Z3
                achNo = 8
            Case CH_IN.X34
                achNo = 9
            Case CH_IN.Y14
                achNo = 10
            Case CH_IN.Z4
                achNo = 11
            Case Else
                Throw New ApplicationException("設定もれ")
        End Select

        Dim reply As String = ""
        ' For example, serial 12, RANGE_2, Z1 and value -50 send "FP_0012_SET_ZEROTUNING_2_2_-50".
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SET_ZEROTUNING_" & (range + 1).ToString & "_" & achNo.ToString & "_" & value.ToString, reply) = False Then
            Return False
        End If

        If reply <> "SET_ZEROTUNING_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' After the set is accepted, the result depends on GetFPZeroTuning succeeding for the same
        ' device.
        If GetFPZeroTuning(dv) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    '********************************************************************************
    '
    'タイトル : SetFPTrigTest
    '
    '機 能 : トリガーテストモード ON/OFF
    '
    '返り値 : True - 成功
    '        : False - 失敗
    '
    '引 数 : Device - FP / value 
    '
    '機能説明 : トリガーテストモード
    '
    '********************************************************************************
    Private Function SetFPTrigTest(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim reply As String = ""
        Dim command As String = ""

        If value = True Then
            command = "FP_" & dv.Serial.ToString("0000") & "_TRIG_TEST_ON"
        Else
            command = "FP_" & dv.Serial.ToString("0000") & "_TRIG_TEST_OFF"
        End If

        If GetCommandReply(command, reply) = False Then
            Return False
        End If

        ' The reply must be the exact OK string for the state requested, so an ON reply received
        ' for an OFF request fails.
        If (value = True And Not (reply = "TRIG_TEST_ON_OK")) Or (value = False And Not (reply = "TRIG_TEST_OFF_OK")) Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True

    End Function

    '********************************************************************************
    '
    'タイトル : GetFPError
    '
    '機 能 : FPエラー確認
    '
    '返り値 : True - 成功
    '        : False - 失敗
    '
    '引 数 : Device - FP 
    '
    '機能説明 : FPのエラーを確認する
    '        : エラーありの場合Device.ErrorDescriptionにエラーの内容を入れる
    '
    '********************************************************************************
    Private Function GetFPError(ByVal dv As Device) As Boolean
        Dim reply As String = ""

        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_ERROR", reply) = False Then
            Return False
        End If

        ' A device-reported error still returns True; False means only that the query failed. When
        ' NO_ERROR is returned, ErrorDescription is left untouched, so any earlier text remains.
        If reply <> "NO_ERROR" Then
            dv.ErrorDescription = reply
        End If

        Return True
    End Function

#End Region 'FP

#Region "コマンド送受信"
    'コマンド送信
    Private Function SendCommand(ByVal command As String) As Boolean

        ' Under MEASURE, MEASURE_8CH and MEASURE_12CH, commands starting with "DT" are also
        ' allowed, while EXT and LEVEL allow only STOP and STATE forms. Any other status lets
        ' every command through.
        If SystemStatus = SYSTEM_STATUS.MEASURE OrElse SystemStatus = SYSTEM_STATUS.MEASURE_8CH OrElse SystemStatus = SYSTEM_STATUS.MEASURE_12CH Then
            If Left(command, 2) <> "DT" AndAlso command <> "STOP" AndAlso command <> "STATE" AndAlso Left(command, 6) <> "STATE_" Then   '計測中は停止コマンドかSTATEコマンド以外は送信できない
                AddSystemError(ERR.ILLEGAL_OPERATION)
                Return False
            End If
        ElseIf SystemStatus = SYSTEM_STATUS.EXT OrElse SystemStatus = SYSTEM_STATUS.LEVEL Then
            If command <> "STOP" AndAlso command <> "STATE" AndAlso Left(command, 6) <> "STATE_" Then   '計測中は停止コマンドかSTATEコマンド以外は送信できない
                AddSystemError(ERR.ILLEGAL_OPERATION)
                Return False
            End If
        End If

        If dev.SendCommand(command) = True Then
            Return True
        Else
            AddSystemError(ERR.SEND_COMMAND_ERROR)
            Return False
        End If

    End Function

    'コマンド応答取得
    '引数 - command コマンド
    '      -  reply コマンド応答
    '     -- admitNoReply 応答取得が失敗してもエラーを起こさない
    Private Function GetCommandReply(ByVal command As String, ByRef reply As String, Optional ByVal admitNoReply As Boolean = False) As Boolean
        ' cnt counts failed tries, and the error is raised once it exceeds RETRY_COUNT, so up to
        ' RETRY_COUNT + 1 tries are made in total.
        Dim cnt As Integer = 0
        Do
            '応答取得
            If dev.WaitCommandReply(command, reply) = True Then
                Return True
            End If
            Trace.WriteLine(command & ":コマンド応答取得エラー")

            'リトライ
            If admitNoReply Then Return False '応答取得がない場合も許容した呼び出し
            cnt += 1
            If RETRY_COUNT < cnt Then '最大10回
                AddSystemError(ERR.REPLY_TIMEOUT)
                Return False
            End If
        Loop
    End Function
#End Region

#Region "サブルーチン"
    Private ReadOnly Property DataByteCount() As UInteger
        Get
            Dim n As UInteger = 0
            ' A failed read also returns 0, so callers can tell it apart from an empty buffer only
            ' through the recorded system error.
            If dev.GetRxByteCount(n) = True Then
                Return n
            Else
                AddSystemError(ERR.GET_RX_BYTECOUNT_ERROR)
                Return 0
            End If
        End Get
    End Property

    '指定時間待つ
    '引数 t -待機時間(mSec)
    Private Sub Wait(ByVal t As Integer)
        ' DoEvents lets UI events run during the wait, and they can call back into this class. A t
        ' of zero or less still makes one pass.
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do
            appBase.DoEvents()
            ' The loop yields for at least 1 ms per pass, so the real wait can run slightly past
            ' t.
            Threading.Thread.Sleep(1)
        Loop While sw.ElapsedMilliseconds < t
    End Sub

    'バージョン番号比較
    Private Function VersionCompare(ByVal value As String, ByVal reference As String) As Boolean
        ' Parts are aligned from the right, so the last reference part is compared with the last
        ' value part. For example, value "1.2.4" against "2.3" compares 2 with 2 and then 4 with
        ' 3, and returns True.
        Dim vStr As String() = value.Split(CChar("."))
        Dim rStr As String() = reference.Split(CChar("."))
        For i As Integer = 0 To rStr.Length - 1
            Dim vInt, rInt As Integer
            '数字へ変換、できない場合は比較不可能としてFalseへ
            If Not Integer.TryParse(vStr(i + vStr.Length - rStr.Length), vInt) Then Return False
            ' A non-numeric part in either string ends the comparison with False, even if earlier
            ' parts already differed in value's favour.
            If Not Integer.TryParse(rStr(i), rInt) Then Return False
            If vInt > rInt Then
                '比較対象が大きい：Trueへ
                Return True
            ElseIf vInt < rInt Then
                '参照対象が大きい：Falseへ
                Return False
            End If
        Next i
        Return True '要素数はvalue>=referenceなので比較対象の方が大きいかまたは同じ
    End Function
#End Region

#End Region

End Class
