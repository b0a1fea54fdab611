' Reads and writes one FP device's settings over a text command protocol: DAC gain and zero, DAC
' test data and test mode, coefficient tables, trigger levels, full-scale values and Prf values
' per input channel. Every command is "FP_" plus the serial number padded to four digits plus a
' keyword, and GetCommandReply returns the device's reply string. Each getter sends its query
' twice and repeats until both replies agree. It then checks the reply prefix and field count and
' parses the comma-separated fields into the matching table on the Device. Most setters send one
' value, require an exact "_OK" reply, then call the matching getter so the Device tables hold
' what the device now reports.
Imports System.IO.Ports
Imports Dalrizo.FT
Partial Public Class FP
#Region "DEVICE CONFIGURATION CHANGE FUNCTIONS"
    ''' <summary>get fp dac gain</summary>
    ''' <param name="dv">first param</param>
    Private Function GetFPDACGain(ByVal dv As Device) As Boolean

        ' Reads the twelve-field DAC gain reply into dv.DACGain, filling only the voltage half
        ' when the device has no current output; returns False on a failed exchange or on any
        ' reply that does not fit the expected format, adding REPLY_ERROR in the latter case.
        Dim n As Integer
        Dim lastMode As OUT_MODE

        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim tokens() As String

        Dim mode As OUT_MODE
        Dim ch As CH_OUT
        Dim ret As Boolean

        ' The same query is sent twice and the loop repeats until both replies are identical, so a
        ' reply that changes between reads is never parsed; there is no retry limit, and only a
        ' failed GetCommandReply leaves the loop early.
        Do
            ' A failed exchange is passed up as False without adding a system error here.
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN", s1, False)
            If Not ret Then Return ret
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN", s2, False)
            If Not ret Then Return ret
        Loop While s1 <> s2
        ' Ordinal comparison makes the prefix check exact and case-sensitive regardless of
        ' culture.
        If Not s1.StartsWith("DAC_GAIN_", StringComparison.Ordinal) Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        'データ分解
        tokens = s1.Substring(9).Split(","c)
        ' Substring(9) removes the nine characters of "DAC_GAIN_"; twelve fields are required even
        ' when only the first six are read below, so a device without current output must still
        ' report all twelve.
        If tokens.Length <> 12 Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        n = 0
        ' Whether the current-mode row is read depends on dv.IsCurrentAvailable; without it only
        ' tokens 0 to 5 are parsed and the current entries of DACGain keep their previous values.
        If dv.IsCurrentAvailable Then
            lastMode = OUT_MODE.OUT_MODE_CURRENT
        Else
            lastMode = OUT_MODE.OUT_MODE_VOLTAGE
        End If
        ' Fields are ordered mode first, then channel: six voltage values, then six current
        ' values. Stepping from VOLTAGE up to lastMode relies on OUT_MODE_CURRENT following
        ' OUT_MODE_VOLTAGE.
        For mode = OUT_MODE.OUT_MODE_VOLTAGE To lastMode
            ' TryParse writes straight into dv.DACGain(mode, ch) while n counts fields in reply
            ' order, so with current available token 7 lands in the current row at the second
            ' channel; if a field fails to parse, entries already written stay updated and the
            ' failing entry receives 0.
            For ch = CH_OUT.Fx To CH_OUT.Mz
                'ゲイン
                If Int32.TryParse(tokens(n), dv.DACGain(mode, ch)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN:" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                n += 1
            Next
        Next mode
        Return True
    End Function
    ''' <summary>set fp dac gain</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="mode">second param</param>
    ''' <param name="ch">third param</param>
    ''' <param name="gain">4th param</param>
    Private Function SetFPDACGain(ByVal dv As Device, _
                           ByVal mode As OUT_MODE, _
                           ByVal ch As CH_OUT, _
                           ByVal gain As Int32) As Boolean

        Dim ret As Boolean
        Dim s1 As String = ""
        Dim scmd As String = ""

        ' The device addresses the twelve gains by one index: voltage channels use ch + 1 and
        ' every other mode adds 6 more, matching the order GetFPDACGain reads them; for serial 12,
        ' a channel whose enum value is 2 and gain 500, voltage mode sends
        ' "FP_0012_DAC_GAIN_3_500" and current mode "FP_0012_DAC_GAIN_9_500".
        If mode = OUT_MODE.OUT_MODE_VOLTAGE Then
            scmd = "FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN_" & (ch + 1).ToString & "_" & gain.ToString
        Else
            scmd = "FP_" & dv.Serial.ToString("0000") & "_DAC_GAIN_" & (6 + ch + 1).ToString & "_" & gain.ToString
        End If

        ret = Me.GetCommandReply(scmd, s1, False)
        If Not ret Then Return ret
        ' Only the exact reply "DAC_GAIN_OK" counts as success; anything else adds REPLY_ERROR and
        ' skips the read-back.
        If s1 <> "DAC_GAIN_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' All gains are read back after the write, so dv.DACGain holds what the device reports
        ' rather than the value just sent, and the result of this read becomes the return value.
        ret = Me.GetFPDACGain(dv)
        Return ret
    End Function
    ''' <summary>get fp dac zero</summary>
    ''' <param name="dv">first param</param>
    Private Function GetFPDACZero(ByVal dv As Device) As Boolean

        Dim n As Integer
        Dim lastMode As OUT_MODE
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim tokens() As String
        Dim mode As OUT_MODE
        Dim ch As CH_OUT
        Dim ret As Boolean

        ' Works like GetFPDACGain for the zero values, except that the expected field count
        ' follows the device: six when there is no current output and twelve when there is.
        Do
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETZERO", s1, False)
            If Not ret Then Return ret
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETZERO", s2, False)
            If Not ret Then Return ret
        Loop While s1 <> s2
        If Not s1.StartsWith("ZERO_", StringComparison.Ordinal) Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETZERO:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        'データ分解
        tokens = s1.Substring(5).Split(","c)
        ' After the five-character "ZERO_" prefix, a reply with the wrong count for this device,
        ' such as twelve fields from a voltage-only device, is rejected before any entry is
        ' written.
        If (Not dv.IsCurrentAvailable And tokens.Length <> 6) _
        OrElse (dv.IsCurrentAvailable And tokens.Length <> 12) Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETZERO:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        'ゼロ点
        n = 0
        If dv.IsCurrentAvailable Then
            lastMode = OUT_MODE.OUT_MODE_CURRENT
        Else
            lastMode = OUT_MODE.OUT_MODE_VOLTAGE
        End If
        For mode = OUT_MODE.OUT_MODE_VOLTAGE To lastMode
            For ch = CH_OUT.Fx To CH_OUT.Mz
                ' Fields map in voltage-then-current order, so on a device with current output
                ' token 8 fills the current row at the third channel; a parse failure stops with
                ' earlier entries already updated.
                If Int32.TryParse(tokens(n), dv.DACZero(mode, ch)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETZERO:" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                n += 1
            Next
        Next mode
        Return True
    End Function
    ''' <summary>set fp dac zero</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="mode">second param</param>
    ''' <param name="ch">third param</param>
    ''' <param name="zero">4th param</param>
    Private Function SetFPDACZero(ByVal dv As Device, _
                           ByVal mode As OUT_MODE, _
                           ByVal ch As CH_OUT, _
                           ByVal zero As Int32) As Boolean
        Dim ret As Boolean
        Dim s1 As String = ""
        Dim scmd As String = ""

        ' Uses the same index scheme as SetFPDACGain, ch + 1 for voltage and 6 + ch + 1 for
        ' current, so both setters address the device's twelve slots identically.
        If mode = OUT_MODE.OUT_MODE_VOLTAGE Then
            scmd = "FP_" & dv.Serial.ToString("0000") & "_SETZERO_" & (ch + 1).ToString & "_" & zero.ToString
        Else
            scmd = "FP_" & dv.Serial.ToString("0000") & "_SETZERO_" & (6 + ch + 1).ToString & "_" & zero.ToString
        End If
        ret = Me.GetCommandReply(scmd, s1, False)
        If Not ret Then Return ret
        ' Success requires exactly "SETZERO_OK"; only then does GetFPDACZero refresh dv.DACZero
        ' from the device.
        If s1 <> "SETZERO_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ret = Me.GetFPDACZero(dv)
        Return ret
    End Function
#Region "Other DAC Functions"
    ''' <summary>set fp dac data</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="ch">second param</param>
    ''' <param name="data">3rd param</param>
    Private Function SetFPDACData(ByVal dv As Device, _
                           ByVal ch As CH_OUT, _
                           ByVal data As Int32) As Boolean

        Dim s1 As String = ""
        Dim ret As Boolean

        ' Sends one DAC data value for a channel addressed as ch + 1; unlike the gain and zero
        ' setters it reads nothing back, so no Device table changes here.
        ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_DAC_DATA_" & _
                            (ch + 1).ToString & "_" & data.ToString, s1, False)
        If Not ret Then Return ret
        If s1 <> "DAC_DATA_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        Return ret
    End Function
    ''' <summary>set fp dac test</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="value">second param</param>
    Private Function SetFPDACTest(ByVal dv As Device, _
                           ByVal value As Boolean) As Boolean

        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim ret As Boolean

        ' The command depends on value: True sends the "_DAC_TEST_ON" keyword and False the
        ' "_DAC_TEST_OFF" keyword.
        If value Then
            s2 = "FP_" & dv.Serial.ToString("0000") & "_DAC_TEST_ON"
        Else
            s2 = "FP_" & dv.Serial.ToString("0000") & "_DAC_TEST_OFF"
        End If
        ret = Me.GetCommandReply(s2, s1, False)
        If Not ret Then Return ret
        ' The expected reply is chosen from the same value, so a reply for the other state, such
        ' as "DAC_TEST_OFF_OK" after an ON command, is treated as an error.
        If value Then
            If s1 <> "DAC_TEST_ON_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
        Else
            If s1 <> "DAC_TEST_OFF_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
        End If
        Return True
    End Function
#End Region
#End Region
#Region "INTERFACING FUNCTION FOR FP"
    ''' <summary>
    ''' Reads the coefficient table dv.Itf one entry per command: for each of the three ranges and
    ''' each position it sends GETCOEF with the range's enum value plus one and the position, and
    ''' parses the single number after "COEF_". Positions 0 to 35 give 108 entries and at least 216
    ''' commands; with the 8x8 layout, positions 0 to 63 give 192 entries and at least 384 commands.
    ''' </summary>
    Private Function GetFPItf(ByVal dv As Device) As Boolean
        Dim lastPos As Integer
        Dim pos As Int32
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim range As RNG
        Dim ret As Boolean
        ' Assume it is not a 8x8 module and correct below if necessary
        lastPos = 35
        ' Is8x8Available widens the scan to positions 0 to 63; otherwise only 0 to 35 are read and
        ' any higher entries in dv.Itf keep their previous values.
        If Is8x8Available(dv) Then
            lastPos = 63
        End If
        ' Check all channels and calibration ranges
        For range = RNG.RANGE_1 To RNG.RANGE_3
            For pos = 0 To lastPos
                Do
                    ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_" & "GETCOEF_" & (range + 1).ToString & "_" & pos.ToString, s1, False)
                    If Not ret Then Return ret
                    ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_" & "GETCOEF_" & (range + 1).ToString & "_" & pos.ToString, s2, False)
                    If Not ret Then Return ret
                Loop While s1 <> s2
                ' Any bad reply stops the whole scan, leaving entries already read updated and the
                ' rest unchanged.
                If Not s1.StartsWith("COEF_", StringComparison.Ordinal) Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETCOEF_" & (range + 1).ToString & "_" & pos.ToString & ":" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                '前半分
                If Single.TryParse(s1.Substring(5), dv.Itf(range, pos)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETCOEF_" & (range + 1).ToString & "_" & pos.ToString & ":" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function
    ''' <summary>
    ''' Writes one coefficient and then re-reads the entire table with GetFPItf, so one change costs
    ''' the full scan of 216 or 384 commands; the value is formatted by Single.ToString in the
    ''' current culture.
    ''' </summary>
    Private Function SetFPItf(ByVal dv As Device, _
                            ByVal range As RNG, _
                            ByVal pos As Int32, _
                            ByVal value As Single) As Boolean
        Dim ret As Boolean
        Dim s1 As String = ""
        ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETCOEF_" & _
                        (range + 1).ToString & "_" & pos.ToString & _
                        "_" & value.ToString, s1, False)
        If Not ret Then Return ret
        If s1 <> "SETCOEF_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        'データ更新
        ret = Me.GetFPItf(dv)
        Return ret
    End Function
#End Region
#Region "TRIGGER FUNCTIONS"
    ''' <summary>get fp trig level</summary>
    ''' <param name="dv">fp device</param>
    Private Function GetFPTrigLevel(ByVal dv As Device) As Boolean

        Dim i As Integer
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim tokens() As String
        Dim ch As CH_OUT
        Dim ret As Boolean

        ' Uses the same double read and prefix check as the other getters; the fields follow the
        ' five-character "TRIG_" prefix.
        Do
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETTRIG", s1, False)
            If Not ret Then Return ret
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETTRIG", s2, False)
            If Not ret Then Return ret
        Loop While s1 <> s2
        If Not s1.StartsWith("TRIG_", StringComparison.Ordinal) Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTRIG:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        'データ分解
        tokens = s1.Substring(5).Split(","c)
        ' Exactly six trigger levels are expected, one per output channel from Fx to Mz.
        If tokens.Length <> 6 Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTRIG:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        '== Trigger Levels ==
        i = 0
        ' i and ch advance together, so token 0 goes to Fx and token 5 to Mz; dv.TrigLevel is
        ' filled in place, and a bad field stops with earlier channels already changed.
        For ch = CH_OUT.Fx To CH_OUT.Mz
            If Single.TryParse(tokens(i), dv.TrigLevel(ch)) = False Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTRIG:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            i += 1
        Next
        Return True
    End Function
    ''' <summary>set fp trig level</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="ch">second param</param>
    ''' <param name="value">3rd param</param>
    Private Function SetFPTrigLevel(ByVal dv As Device, _
                           ByVal ch As CH_OUT, _
                           ByVal value As Single) As Boolean

        Dim s1 As String = ""
        Dim ret As Boolean

        ' The channel is sent as ch + 1 and the level through Single.ToString in the current
        ' culture; after "SETTRIG_OK" all six levels are read back with GetFPTrigLevel.
        ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETTRIG_" & _
                        (ch + 1).ToString & "_" & value.ToString, s1, False)
        If Not ret Then Return ret
        If s1 <> "SETTRIG_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        'データ更新
        ret = Me.GetFPTrigLevel(dv)
        Return ret
    End Function
#End Region

#Region "FULL SCALE GET AND SET FUNCTIONS"
    ''' <summary>get fp fs</summary>
    Private Function GetFPFs(ByVal dv As Device) As Boolean

        Dim i As Integer
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim tokens() As String
        Dim range As RNG
        Dim ch As CH_OUT
        Dim ret As Boolean

        ' All full-scale values come in one reply: after the three-character "FS_" prefix, 18
        ' fields are expected, six channels for each of three ranges.
        Do
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETFS", s1, False)
            If Not ret Then Return ret
            ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETFS", s2, False)
            If Not ret Then Return ret
        Loop While s1 <> s2
        If Not s1.StartsWith("FS_", StringComparison.Ordinal) Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETFS:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        'データ分解
        tokens = s1.Substring(3).Split(","c)
        If tokens.Length <> 18 Then
            'エラー
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETFS:" & s1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' Fields are ordered range first: tokens 0 to 5 fill RANGE_1, 6 to 11 RANGE_2 and 12 to 17
        ' RANGE_3, so token 7 lands in RANGE_2 at the second channel.
        i = 0
        For range = RNG.RANGE_1 To RNG.RANGE_3
            For ch = CH_OUT.Fx To CH_OUT.Mz
                If Single.TryParse(tokens(i), dv.FullScale(range, ch)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETFS:" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                i += 1
            Next
        Next
        Return True
    End Function
    ''' <summary>set fp fs</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="range">second param</param>
    ''' <param name="ch">third param</param>
    ''' <param name="value">4th param</param>
    Private Function SetFPFs(ByVal dv As Device, _
                           ByVal range As RNG, _
                           ByVal ch As CH_OUT, _
                           ByVal value As Single) As Boolean
        Dim ret As Boolean
        Dim s1 As String = ""
        ' The command carries range + 1 and ch + 1, so enum values 1 and 3 with value 2.5 give
        ' "_SETFS_2_4_2.5" under a dot decimal separator; after "SETFS_OK" GetFPFs refreshes all
        ' 18 values.
        ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETFS_" & _
                        (range + 1).ToString & "_" & (ch + 1).ToString & "_" & value.ToString, s1, False)
        If Not ret Then Return ret
        If s1 <> "SETFS_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        'データ更新
        ret = Me.GetFPFs(dv)
        Return ret
    End Function
#End Region
#Region "FORCE RANGES"
    ''' <summary>
    ''' Reads dv.Prf in one of two reply layouts chosen by dv.Is12chInAvailable: with the 12-channel
    ''' input there is one query per range (GETPRF_R1, _R2, _R3), each returning 12 fields for
    ''' channels X12 to X3; otherwise a single GETPRF query returns 24 fields for channels X12 to
    ''' Z4. Each query gets the same double read, prefix check and field-count check as the other
    ''' getters.
    ''' </summary>
    Private Function GetFPPrf(ByVal dv As Device) As Boolean

        Dim i As Integer
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim tokens() As String
        Dim range As RNG
        Dim ch As CH_IN
        Dim ret As Boolean

        If dv.Is12chInAvailable Then
            '####  12INSHIELD ############

            ' System with 12 input shield is available
            '==== RANGE_1 ====
            Do
                ' Each range is a separate exchange, so a failure in RANGE_2 or RANGE_3 returns
                ' after the earlier ranges have already been written to dv.Prf.
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R1", s1, False)
                If Not ret Then Return ret
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R1", s2, False)
                If Not ret Then Return ret
            Loop While s1 <> s2
            ' The range prefix such as "PRF_R1_" is seven characters long, which Substring(7)
            ' strips before splitting.
            If Not s1.StartsWith("PRF_R1_", StringComparison.Ordinal) Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R1:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            'データ分解
            tokens = s1.Substring(7).Split(","c)
            If tokens.Length <> 12 Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R1:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            ' i restarts at 0 for every range because each reply holds only that range's 12
            ' values, with token 0 going to X12.
            i = 0
            '==== Prf full force for 12ch input shield ====
            For ch = CH_IN.X12 To CH_IN.X3
                'レンジ１
                If Single.TryParse(tokens(i), dv.Prf(RNG.RANGE_1, ch)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R1:" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                i += 1
            Next
            '==== RANGE_2 ====
            Do
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R2", s1, False)
                If Not ret Then Return ret
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R2", s2, False)
                If Not ret Then Return ret
            Loop While s1 <> s2
            If Not s1.StartsWith("PRF_R2_", StringComparison.Ordinal) Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R2:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            'データ分解
            tokens = s1.Substring(7).Split(","c)
            If tokens.Length <> 12 Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R2:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            i = 0
            '==== Prf mini force for 12ch input shield ====
            For ch = CH_IN.X12 To CH_IN.X3
                'レンジ２
                If Single.TryParse(tokens(i), dv.Prf(RNG.RANGE_2, ch)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R2:" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                i += 1
            Next
            '==== RANGE_3 ====
            Do
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R3", s1, False)
                If Not ret Then Return ret
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R3", s2, False)
                If Not ret Then Return ret
            Loop While s1 <> s2
            If Not s1.StartsWith("PRF_R3_", StringComparison.Ordinal) Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R3:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            'データ分解
            tokens = s1.Substring(7).Split(","c)
            If tokens.Length <> 12 Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R3:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            i = 0
            '==== Prf micro force for 12ch input shield ====
            For ch = CH_IN.X12 To CH_IN.X3
                'レンジ３
                If Single.TryParse(tokens(i), dv.Prf(RNG.RANGE_3, ch)) = False Then
                    'エラー
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF_R3:" & s1)
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                i += 1
            Next
        Else

            '#### 8INSHIELD ####

            '==== Prf values (8 channel shield, all ranges) ====
            Do
                ' The 8-channel layout packs all three ranges into one reply, so a single double
                ' read covers what the 12-channel layout needs three for.
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF", s1, False)
                If Not ret Then Return ret
                ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPRF", s2, False)
                If Not ret Then Return ret
            Loop While s1 <> s2
            If Not s1.StartsWith("PRF_", StringComparison.Ordinal) Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            'データ分解
            tokens = s1.Substring(4).Split(","c)
            ' 24 = 3 ranges × 8 channels (X12 to Z4), ordered range first.
            If tokens.Length <> 24 Then
                'エラー
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF:" & s1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            ' Channels X1 to X3 are not touched on 8-channel shields, so they keep whatever
            ' dv already held.
            i = 0
            ' Tokens map range first: 0 to 7 fill RANGE_1, 8 to 15 RANGE_2 and 16 to 23 RANGE_3,
            ' so token 10 lands in RANGE_2 at the third channel counted from X12.
            For range = RNG.RANGE_1 To RNG.RANGE_3
                For ch = CH_IN.X12 To CH_IN.Z4
                    'プルフォース値
                    If Single.TryParse(tokens(i), dv.Prf(range, ch)) = False Then
                        'エラー
                        Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPRF:" & s1)
                        AddSystemError(ERR.REPLY_ERROR)
                        Return False
                    End If
                    i += 1
                Next
            Next
        End If
        Return True
    End Function
    ''' <summary>set fp prf</summary>
    ''' <param name="dv">first param</param>
    ''' <param name="range">second param</param>
    ''' <param name="ch">third param</param>
    ''' <param name="value">4th param</param>
    Private Function SetFPPrf(ByVal dv As Device, _
                           ByVal range As RNG, _
                           ByVal ch As CH_IN, _
                           ByVal value As Single) As Boolean
        Dim ret As Boolean
        Dim s1 As String = ""

        ' The range is sent as range + 1 and the input channel as ch + 1; after "SETPRF_OK"
        ' GetFPPrf re-reads every Prf value in whichever layout the device reports.
        ret = Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETPRF_" & (range + 1).ToString & _
                    "_" & (ch + 1).ToString & "_" & value.ToString, s1, False)
        If Not ret Then Return ret
        If s1 <> "SETPRF_OK" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ret = Me.GetFPPrf(dv)
        Return ret
    End Function
#End Region
End Class
