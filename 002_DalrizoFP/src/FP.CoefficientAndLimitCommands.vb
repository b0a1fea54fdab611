' Reads and writes one FP device's stored settings over a text command protocol: per-channel NPU
' values, a time profile per sample rate, the A, B and AZ0 values, several on/off switches, the
' positive and negative limits, the average count, output mode and startup state. Each command has
' the form "FP_" plus the device serial padded to four digits plus a keyword, and is sent through
' GetCommandReply, with the reply text parsed into fields of the Device passed in. Getters send
' the same query twice, repeating until both replies match, then check the reply's prefix or
' keyword before storing anything. Setters send the new value, require one exact acknowledgement,
' and then call the matching getter so the Device reflects what the device reports. Every routine
' returns False at its first failed step.
Imports System.IO.Ports

Partial Public Class FP
#Region "FP通信関数"
    ''' <summary>
    ''' FP・NPU値の設定
    ''' </summary>
    ''' <param name="dv">対象FP</param>
    ''' <param name="ch">チャンネル</param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPNpu(ByVal dv As Device, ByVal ch As CH_IN, ByVal value As Single) As Boolean
        'コマンド応答行読み込み
        Dim recs As String = ""
        ' With serial 12, channel index 0 and value 2, the command is "FP_0012_SETNPU_1_2": the
        ' channel goes out one-based and the serial zero-padded to four digits. A False from
        ' GetCommandReply is passed straight up; no error is added at this level.
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETNPU_" & (CInt(ch) + 1).ToString & "_" & value.ToString, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SETNPU_OK" Then
            ' Only the exact acknowledgement counts as success. On any other reply nothing in dv
            ' has been changed yet, and a reply error is recorded without a trace line, unlike the
            ' getters.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' The read-back refreshes every channel of dv.Npu, not only ch. If it fails, this call
        ' returns False even though the device has already acknowledged the new value.
        If GetFPNpu(dv) = False Then Return False '値の取り込み

        '終了
        Return True
    End Function


    ''' <summary>
    ''' FPの平均サンプリング数の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPTimePrf(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' The second copy of the same query's reply; a reading is trusted only when two
        ' consecutive replies are identical text.
        Dim recs2 As String = ""
        Dim tokens() As String
        ' Each pass sends GETTPRF twice. The loop exits only when the pair matches exactly or a
        ' send fails, and a failed send returns False at once with nothing stored.
        Do
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETTPRF", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETTPRF", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' The prefix test is ordinal, so case and culture play no part; a reply not starting with
        ' "TPRF_" is traced in full and rejected before parsing.
        If Not recs1.StartsWith("TPRF_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' For a reply "TPRF_1,2,3,4,5,6", Substring(5) removes the five-character prefix, and
        ' splitting on commas gives the six tokens "1" to "6".
        tokens = recs1.Substring(5).Split(",")
        ' Exactly one token per sample rate is required; five or seven tokens are rejected before
        ' any rate is stored.
        If tokens.Length <> 6 Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' Tokens map by position, 0 to SPS_10K down to 5 to SPS_250, matching the one-based
        ' indexes 1 to 6 that SetFPTimePrf sends. TryParse writes straight into dv.TimePrf, so if
        ' a later token fails, the earlier rates keep their new values and the failing slot is set
        ' to zero.
        If Not Integer.TryParse(tokens(0), dv.TimePrf(SPS.SPS_10K)) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' Token 1 fills the SPS_5K slot; this token and each later one is checked separately, so
        ' the trace always shows the whole reply that failed.
        If Not Integer.TryParse(tokens(1), dv.TimePrf(SPS.SPS_5K)) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Not Integer.TryParse(tokens(2), dv.TimePrf(SPS.SPS_2K5)) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Not Integer.TryParse(tokens(3), dv.TimePrf(SPS.SPS_1K)) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Not Integer.TryParse(tokens(4), dv.TimePrf(SPS.SPS_500)) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' The last token fills SPS_250; reaching the return below means all six rates were parsed
        ' and stored.
        If Not Integer.TryParse(tokens(5), dv.TimePrf(SPS.SPS_250)) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETTPRF:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' タイムプロファイル値の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="freq"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPTimePrf(ByVal dv As Device, ByVal freq As SPS, ByVal value As Integer) As Boolean
        ' Holds the command chosen by the Select below.
        Dim com As String = ""
        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""


        ' Each sample rate becomes a one-based index in the command. For example, serial 7,
        ' SPS_2K5 and value 40 give "FP_0007_SETTPRF_3_40".
        Select Case freq
            Case SPS.SPS_10K
                com = "FP_" & dv.Serial.ToString("0000") & "_SETTPRF_1_" & value.ToString
            Case SPS.SPS_5K
                com = "FP_" & dv.Serial.ToString("0000") & "_SETTPRF_2_" & value.ToString
            Case SPS.SPS_2K5
                com = "FP_" & dv.Serial.ToString("0000") & "_SETTPRF_3_" & value.ToString
            Case SPS.SPS_1K
                com = "FP_" & dv.Serial.ToString("0000") & "_SETTPRF_4_" & value.ToString
            Case SPS.SPS_500
                com = "FP_" & dv.Serial.ToString("0000") & "_SETTPRF_5_" & value.ToString
            Case SPS.SPS_250
                com = "FP_" & dv.Serial.ToString("0000") & "_SETTPRF_6_" & value.ToString
        End Select

        ' The reply is checked only after the send itself succeeds; a send failure returns False
        ' without adding an error here.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SETTPRF_OK" Then
            ' One acknowledgement covers all six indexes. Any other text is a reply error, and the
            ' device's values are not read back.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPTimePrf(dv) = False Then Return False

        '終了
        Return True
    End Function


     ''' <summary>
    ''' FPのゲイン値の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPA(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer, used the same way as in GetFPTimePrf.
        Dim recs2 As String = ""
        Do
            ' Both sends carry the same query; differing replies make the loop ask again, so a
            ' single corrupted line cannot be stored.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_A", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_A", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' The reply must begin with "A_"; anything else is traced and recorded as a reply error.
        If Not recs1.StartsWith("A_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_A:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' Substring(2) drops "A_" and the rest must parse whole as a Single; trailing text makes
        ' the parse fail. On a failed parse, dv.A is set to zero by TryParse.
        If Not Single.TryParse(recs1.Substring(2), dv.A) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_A:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    '''ゲイン値の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPA(ByVal dv As Device, ByVal value As Single) As Boolean
        'コマンド応答行読み込み
        Dim recs As String = ""
        ' The value is sent as its ToString text, e.g. serial 3 and value 5 give
        ' "FP_0003_SET_A_5".
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SET_A_" & value.ToString, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_A_OK" Then
            ' Only "SET_A_OK" is accepted; the read-back below then replaces dv.A with what the
            ' device reports rather than the value that was requested.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPA(dv) = False Then Return False

        '終了
        Return True
    End Function


    ''' <summary>
    ''' FPのA/D変換機の平均サンプリング数の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPB(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GET_B query.
        Dim recs2 As String = ""
        Do
            ' The query pair is repeated until both replies are identical, as in the other
            ' getters.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_B", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_B", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' A reply without the ordinal prefix "B_" is rejected before any field is touched.
        If Not recs1.StartsWith("B_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_B:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' Substring(2) skips the two-character prefix; the remainder becomes dv.B or, on a failed
        ' parse, zero and a reply error.
        If Not Single.TryParse(recs1.Substring(2), dv.B) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_B:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    '''A/D変換機の平均サンプリング数の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPB(ByVal dv As Device, ByVal value As Single) As Boolean
        'コマンド応答行読み込み
        Dim recs As String = ""
        ' Command layout matches SetFPA, with keyword SET_B_ and the value's ToString text.
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SET_B_" & value.ToString, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_B_OK" Then
            ' Any acknowledgement other than "SET_B_OK" stops here, before the read-back.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPB(dv) = False Then Return False

        '終了
        Return True
    End Function


    ''' <summary>
    ''' FPのzero値の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPAz0(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GET_AZ0 query.
        Dim recs2 As String = ""
        Do
            ' The query is resent in pairs until two consecutive replies agree.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' The expected prefix is "AZ0_", four characters, which is why the parse below starts at
        ' index 4.
        If Not recs1.StartsWith("AZ0_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' For "AZ0_7", Substring(4) leaves "7", which is stored in dv.Az0.
        If Not Single.TryParse(recs1.Substring(4), dv.Az0) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    '''zero値の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPAz0(ByVal dv As Device, ByVal value As Single) As Boolean
        'コマンド応答行読み込み
        Dim recs As String = ""
        ' Sends SET_AZ0_ with the value's ToString text; the device's stored value is read back
        ' afterwards through GetFPAz0.
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SET_AZ0_" & value.ToString, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_AZ0_OK" Then
            ' Only "SET_AZ0_OK" counts as success.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPAz0(dv) = False Then Return False

        '終了
        Return True
    End Function


    ''' <summary>
    ''' FPのzero適用状況の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPAz0Enable(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GET_AZ0ENABLE query.
        Dim recs2 As String = ""
        Do
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0ENABLE", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0ENABLE", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' Only the two exact keywords are accepted; any other text, including the same words in a
        ' different case, leaves dv.IsAz0Enable unchanged and reports a reply error.
        If recs1 = "AZ0_ENABLE" Then
            dv.IsAz0Enable = True
            Return True
        ElseIf recs1 = "AZ0_DISABLE" Then
            dv.IsAz0Enable = False
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_AZ0ENABLE:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    '''zero適用の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPAz0Enable(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim com As String = ""
        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""
        ' True sends the _ON form and False the _OFF form; both expect the same acknowledgement
        ' below.
        If value = True Then
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_AZ0ENABLE_ON"
        Else
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_AZ0ENABLE_OFF"
        End If
        ' Send failure returns False with no error added here.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_AZ0ENABLE_OK" Then
            ' Reply mismatch is recorded without a trace line.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPAz0Enable(dv) = False Then Return False

        '終了
        Return True
    End Function


    ''' <summary>
    ''' FP OUT LIMITの適用状況の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPOutLimit(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the LIMIT query.
        Dim recs2 As String = ""
        Do
            ' The query keyword is plain "_LIMIT", without a GET prefix; only its replies LIMIT_ON
            ' or LIMIT_OFF distinguish the state.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_LIMIT", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_LIMIT", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' LIMIT_ON maps to True and LIMIT_OFF to False; any other text keeps the old
        ' dv.IsOutLimited.
        If recs1 = "LIMIT_ON" Then
            dv.IsOutLimited = True
            Return True
        ElseIf recs1 = "LIMIT_OFF" Then
            dv.IsOutLimited = False
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_LIMIT:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    '''FP OUT LIMITの適用設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPOutLimit(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim com As String = ""
        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""
        ' The ON and OFF commands share the "_LIMIT" stem that GetFPOutLimit uses for querying,
        ' with a suffix added.
        If value = True Then
            com = "FP_" & dv.Serial.ToString("0000") & "_LIMIT_ON"
        Else
            com = "FP_" & dv.Serial.ToString("0000") & "_LIMIT_OFF"
        End If
        ' Send the switch command.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If (value = True And recs <> "LIMIT_ON_OK") OrElse (value = False And recs <> "LIMIT_OFF_OK") Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPOutLimit(dv) = False Then Return False

        '終了
        Return True
    End Function

    ''' <summary>
    ''' FP 測定保証範囲上限の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPPosLimit(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GETPLIMIT query.
        Dim recs2 As String = ""
        Do
            ' Repeated pairwise until two identical replies arrive.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPLIMIT", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETPLIMIT", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' Prefix "PLIMIT_" is seven characters long, matching the Substring(7) below.
        If Not recs1.StartsWith("PLIMIT_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPLIMIT:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' The limit is an Integer, so a reply such as "PLIMIT_100" stores 100, while a decimal
        ' like "PLIMIT_10.5" fails the parse and is reported.
        If Not Integer.TryParse(recs1.Substring(7), dv.PosLimit) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETPLIMIT:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' FP 測定保証範囲上限の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPPosLimit(ByVal dv As Device, ByVal value As Integer) As Boolean
        'コマンド応答行読み込み
        Dim recs As String = ""
        ' Sends the integer limit, e.g. serial 21 and value 100 give "FP_0021_SETPLIMIT_100".
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETPLIMIT_" & value.ToString, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SETPLIMIT_OK" Then
            ' Only "SETPLIMIT_OK" is accepted before the read-back.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPPosLimit(dv) = False Then Return False

        '終了
        Return True
    End Function


    ''' <summary>
    ''' FP 測定保証範囲下限の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPNegLimit(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GETNLIMIT query.
        Dim recs2 As String = ""
        Do
            ' Same double-query check as the other getters.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETNLIMIT", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETNLIMIT", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' "NLIMIT_" is also seven characters, so the same offset as the positive limit applies.
        If Not recs1.StartsWith("NLIMIT_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETNLIMIT:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' For "NLIMIT_-50", Substring(7) leaves "-50"; Integer.TryParse accepts the sign, so a
        ' negative limit is stored as is.
        If Not Integer.TryParse(recs1.Substring(7), dv.NegLimit) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETNLIMIT:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' FP 測定保証範囲下限の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPNegLimit(ByVal dv As Device, ByVal value As Integer) As Boolean
        'コマンド応答行読み込み
        Dim recs As String = ""
        ' Same command layout as SetFPPosLimit, with keyword SETNLIMIT_.
        If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETNLIMIT_" & value.ToString, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SETNLIMIT_OK" Then
            ' Only "SETNLIMIT_OK" counts as success.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPNegLimit(dv) = False Then Return False

        '終了
        Return True
    End Function

    ''' <summary>
    '''FPの平均化数の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPAverageCount(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GETAVE query.
        Dim recs2 As String = ""
        Do
            ' The average count is confirmed with two identical replies before use.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETAVE", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETAVE", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' The reply must begin with the four-character prefix "AVE_".
        If Not recs1.StartsWith("AVE_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETAVE:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' The remainder must be a whole integer, e.g. "AVE_16" stores 16 in dv.AverageCount.
        If Not Integer.TryParse(recs1.Substring(4), dv.AverageCount) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETAVE:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    '''FP NPU値の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPNpu(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GETNPU query.
        Dim recs2 As String = ""
        Do
            ' The NPU list is confirmed by two identical replies, so every channel value comes
            ' from one consistent reading.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETNPU", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETNPU", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' "NPU_" is four characters, so the token list starts at index 4.
        If Not recs1.StartsWith("NPU_", StringComparison.Ordinal) Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETNPU:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        ' All channels arrive in one comma-separated list, e.g. "NPU_1,2,3,4,5,6,7,8" for an
        ' 8-channel device.
        Dim tokens() As String = recs1.Substring(4).Split(",")
        Dim lastCh As CH_IN
        Dim i, max As Integer
        ' The expected token count and last channel depend on dv.Is12chInAvailable: 12 tokens
        ' ending at X3, or 8 ending at Z4.
        If dv.Is12chInAvailable Then
            max = 12
            lastCh = CH_IN.X3
        Else
            max = 8
            lastCh = CH_IN.Z4
        End If
        ' A list of the wrong length is rejected before any channel is written, so dv.Npu is left
        ' as it was.
        If tokens.Length <> max Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETNPU:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        i = 0
        ' The loop runs from channel 0 up to lastCh, while i walks the tokens. The number of
        ' channels covered must equal max, so the last channel reads the last token. For example,
        ' on an 8-channel device channels 0 to Z4 take tokens 0 to 7.
        For ch As CH_IN = 0 To lastCh
            ' Tokens are stored in channel order; if one fails, the earlier channels already hold
            ' new values and the failing channel is set to zero.
            If Not Single.TryParse(tokens(i), dv.Npu(ch)) Then
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETNPU:" & recs1)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            ' The token index advances together with the channel.
            i = i + 1
        Next

        Return True
    End Function

    ''' <summary>
    ''' FPの8x8適用状況の取得
    ''' デバイスの読み込みごとに複数回実行し自己チェックを行う
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFP8x8Enable(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GET_8X8ENABLE query.
        Dim recs2 As String = ""
        Do
            ' Double query, repeated until the two replies match.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_8X8ENABLE", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_8X8ENABLE", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' Only the exact keywords set dv.Is8x8; any other text leaves it unchanged and reports a
        ' reply error.
        If recs1 = "8X8_ENABLE" Then
            dv.Is8x8 = True
            Return True
        ElseIf recs1 = "8X8_DISABLE" Then
            dv.Is8x8 = False
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_8X8ENABLE:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    '''8x8適用の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFP8x8Enable(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim com As String = ""
        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""
        ' The Boolean selects between the _ON and _OFF commands; both are acknowledged with the
        ' same text.
        If value = True Then
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_8X8ENABLE_ON"
        Else
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_8X8ENABLE_OFF"
        End If
        ' Send failure returns False here.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_8X8ENABLE_OK" Then
            ' Reply mismatch is recorded as a reply error, and the state is not read back.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFP8x8Enable(dv) = False Then Return False

        '終了
        Return True
    End Function

    ''' <summary>
    ''' FP 8x8可の状態取得
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property Is8x8Available(ByVal dv As Device) As Boolean
        Get
            ' Returns the flag already held in dv; no command is sent to the device.
            Return dv.Is8x8Available
        End Get
    End Property
    ''' <summary>
    ''' 出力値タイプの設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPOutMode(ByVal dv As Device, ByVal value As OUT_MODE) As Boolean
        Dim com As String = ""

        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""
        ' Only OUT_MODE_VOLTAGE sends 0; every other OUT_MODE value sends 1.
        If value = OUT_MODE.OUT_MODE_VOLTAGE Then
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_OUTMODE_0"
        Else
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_OUTMODE_1"
        End If
        ' Send the mode command.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_OUTMODE_OK" Then
            ' Only "SET_OUTMODE_OK" counts as success.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPOutMode(dv) = False Then Return False

        '終了
        Return True
    End Function

    ''' <summary>
    ''' 出力値タイプの取得
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPOutMode(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GET_OUTMODE query.
        Dim recs2 As String = ""
        Do
            ' Two matching replies are required before the mode is stored.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_OUTMODE", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_OUTMODE", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' The device reports the mode by name rather than by the 0 or 1 used when setting it;
        ' other text leaves dv.OutMode unchanged.
        If recs1 = "OUTMODE_VOLTAGE" Then
            dv.OutMode = OUT_MODE.OUT_MODE_VOLTAGE
            Return True
        ElseIf recs1 = "OUTMODE_CURRENT" Then
            dv.OutMode = OUT_MODE.OUT_MODE_CURRENT
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_OUTMODE:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

    End Function

    ''' <summary>
    ''' 起動時の状態の設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPStartup(ByVal dv As Device, ByVal value As STARTUP) As Boolean
        Dim com As String = ""

        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""
        ' Only STARTUP_SLEEP sends 0; any other STARTUP value sends 1.
        If value = STARTUP.STARTUP_SLEEP Then
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_STARTUP_0"
        Else
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_STARTUP_1"
        End If
        ' Send the startup command.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_STARTUP_OK" Then
            ' Only "SET_STARTUP_OK" is accepted before the read-back.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPStartup(dv) = False Then Return False

        '終了
        Return True
    End Function
    ''' <summary>
    '''起動時の状態の取得
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFPStartup(ByVal dv As Device) As Boolean
        'コマンド応答行をふたつ読み込み一致しなかった場合は繰り返し
        Dim recs1 As String = ""
        ' Paired reply buffer for the GET_STARTUP query.
        Dim recs2 As String = ""
        Do
            ' Repeated pairwise until both replies agree.
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_STARTUP", recs1, False) = False Then Return False
            If GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_STARTUP", recs2, False) = False Then Return False
        Loop Until recs1 = recs2

        ' The replies SUP_SLEEP and SUP_WAKE map to the two STARTUP values; anything else keeps
        ' dv.Startup and is reported.
        If recs1 = "SUP_SLEEP" Then
            dv.Startup = STARTUP.STARTUP_SLEEP
            Return True
        ElseIf recs1 = "SUP_WAKE" Then
            dv.Startup = STARTUP.STARTUP_WAKE
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_STARTUP:" & recs1)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    '''旧モードの設定
    ''' </summary>
    ''' <param name="dv"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetFPOld(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim com As String = ""

        'コマンド応答行読み込み
        Dim recs As String = ""
        com = ""
        ' False sends 0 and True sends 1.
        If value = False Then
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_OLD_0"
        Else
            com = "FP_" & dv.Serial.ToString("0000") & "_SET_OLD_1"
        End If
        ' Send the mode command.
        If GetCommandReply(com, recs, False) = False Then Return False

        '応答エラー
        If recs <> "SET_OLD_OK" Then
            ' Only "SET_OLD_OK" counts as success; after that, GetFPOld reads the device's stored
            ' state back.
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If

        '値の取り込み
        If GetFPOld(dv) = False Then Return False

        '終了
        Return True
    End Function


#End Region

End Class
