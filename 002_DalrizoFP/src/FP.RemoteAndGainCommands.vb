' Remote-unit commands for the partial class FP: each method sends one text command through
' GetCommandReply or SendCommand, checks the reply's fixed prefix or exact acknowledgement, and
' parses the rest into a cached field or a Device property. Setters follow one pattern: send the
' value, require an exact "_OK" reply, then call the matching getter so the cached value is
' re-read from the unit rather than assumed. Per-device queries address the device by its serial
' as four digits and repeat each query until two replies in a row match. Failures return False and
' record an error through AddSystemError, so callers only need to test the Boolean.
Imports FT

Partial Public Class FP

    ''' <summary>
    ''' Threshold version compared in GetRmtVersion to set _isRmt12chInAvailable.
    ''' </summary>
    Private Const In12chAvailableVersion As String = "3.2.0"

    ''' <summary>
    ''' Queries the unit state and stores it in rmtStatus; admitNoReply is passed through to
    ''' GetCommandReply, which WakeRmt uses while the unit may still be waking. Returns False if the
    ''' query fails or the reply is unknown.
    ''' </summary>
    Private Function GetRmtStatus(Optional admitNoReply As Boolean = False) As Boolean
        Dim reply As String
        reply = ""
        If GetCommandReply("STATE", reply, admitNoReply) Then
            Select Case reply
                Case "IDLE"
                    rmtStatus = SYSTEM_STATUS.IDLE
                Case "MEASURE"
                    rmtStatus = SYSTEM_STATUS.MEASURE
                Case "EXT"
                    rmtStatus = SYSTEM_STATUS.EXT
                Case "ZERO"
                    rmtStatus = SYSTEM_STATUS.ZERO
                Case "LEVEL"
                    rmtStatus = SYSTEM_STATUS.LEVEL
                Case "8AX"
                    rmtStatus = SYSTEM_STATUS.MEASURE_8CH
                Case "12AX"
                    rmtStatus = SYSTEM_STATUS.MEASURE_12CH
                Case "SLEEP"
                    rmtStatus = SYSTEM_STATUS.SLEEP
                ' On an unknown reply, SystemStatus (not rmtStatus) becomes STATUS_ERROR, so
                ' rmtStatus keeps its previous value.
                Case Else
                    SystemStatus = SYSTEM_STATUS.STATUS_ERROR
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
            End Select

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends WAKE, then polls the state until the first successful reply; only IDLE counts as
    ''' success and moves SystemStatus to SEARCH. Any other state ends the wait at once with
    ''' WAKE_ERROR, while failed polls keep retrying until WAKE_TIMEOUT milliseconds pass.
    ''' </summary>
    Private Function WakeRmt() As Boolean
        Dim sw As Stopwatch
        ' A send failure means the unit's state is unknown, so both statuses are reset here rather
        ' than left stale.
        If Not SendCommand("WAKE") Then
            SystemStatus = SYSTEM_STATUS.STATUS_ERROR
            rmtStatus = SYSTEM_STATUS.UNDETERMINED
            Return False
        Else
            sw = Stopwatch.StartNew()
            Do
                ' DoEvents keeps the UI message loop running during the busy wait, and Sleep(0)
                ' yields the rest of the time slice to other threads.
                appBase.DoEvents()
                System.Threading.Thread.Sleep(0)
                ' admitNoReply is True here because a unit still coming out of sleep may not
                ' answer the first polls.
                If GetRmtStatus(True) Then
                    If rmtStatus = SYSTEM_STATUS.IDLE Then
                        SystemStatus = SYSTEM_STATUS.SEARCH
                        Return True
                    Else
                        AddSystemError(ERR.WAKE_ERROR)
                        Return False
                    End If
                End If
            Loop While (sw.ElapsedMilliseconds < WAKE_TIMEOUT)
            ' Reached only when every poll in the window failed, so a timeout is recorded instead
            ' of a wake error.
            AddSystemError(ERR.WAKE_TIMEOUT)
        End If

        Return False
    End Function

    ''' <summary>
    ''' Same polling scheme as WakeRmt for the STOP command, but polls do not admit a missing reply,
    ''' and success leaves SystemStatus unchanged. The first readable state must be IDLE; otherwise
    ''' IDLE_ERROR is recorded at once.
    ''' </summary>
    Private Function IdleRmt() As Boolean
        Dim sw As Stopwatch
        If Not SendCommand("STOP") Then
            SystemStatus = SYSTEM_STATUS.STATUS_ERROR
            rmtStatus = SYSTEM_STATUS.UNDETERMINED
            Return False
        Else
            sw = Stopwatch.StartNew()
            Do
                appBase.DoEvents()
                System.Threading.Thread.Sleep(0)
                If GetRmtStatus(False) Then
                    If rmtStatus = SYSTEM_STATUS.IDLE Then
                        Return True
                    Else
                        AddSystemError(ERR.IDLE_ERROR)
                        Return False
                    End If
                End If
            Loop While (sw.ElapsedMilliseconds < IDLE_TIMEOUT)
            AddSystemError(ERR.IDLE_TIMEOUT)
        End If

        Return False
    End Function


    ''' <summary>
    ''' Reads the unit serial into rmtSerial from a reply of the form "SERIAL_&lt;number&gt;".
    ''' </summary>
    Private Function GetRmtSerial() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("SERIAL", reply, False) Then
            Return False
        Else
            ' The prefix "SERIAL_" is 7 characters, so Mid from position 8 (1-based) takes the
            ' digits; "SERIAL_1234" gives 1234.
            If Left(reply, 7) <> "SERIAL_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                ' A non-numeric tail such as "SERIAL_" alone fails TryParse and is treated as a
                ' bad reply.
                If Integer.TryParse(Mid(reply, 8), rmtSerial) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the unit serial, then re-reads it so rmtSerial holds what the unit reports rather
    ''' than the requested value.
    ''' </summary>
    Private Function SetRmtSerial(ByVal serial As Integer) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("SERIAL_" & serial.ToString, reply, False) Then
            Return False
        Else
            ' Any reply except the exact acknowledgement counts as a failure, even if the unit may
            ' have applied the value.
            If reply <> "SERIAL_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetRmtSerial() Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads the unit version string after the 4-character "VER_" prefix and refreshes the three
    ''' feature flags from it.
    ''' </summary>
    Private Function GetRmtVersion() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("VER", reply, False) Then Return False
        If Left(reply, 4) <> "VER_" Then
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        Else
            ' rmtVersion is assigned before the flags are computed from RemoteVersion, so the
            ' comparisons below run after the new value is stored.
            rmtVersion = Mid(reply, 5)
            ' Each flag is the VersionCompare result of the version text, with "Ver." removed,
            ' against that feature's threshold constant; SetSps relies on _isRmt120_240HzAvailable
            ' through IsRmt120_240HzAvailable.
            _isRmt12chInAvailable = VersionCompare(RemoteVersion.Replace("Ver.", ""), In12chAvailableVersion)
            _isRmt120_240HzAvailable = VersionCompare(RemoteVersion.Replace("Ver.", ""), SPS120_240HzAvailableVersion)
            _isRmtNowAvailable = VersionCompare(RemoteVersion.Replace("Ver.", ""), NowAvailableVersion)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads the unit revision into rmtRevision; "REVISION_" is 9 characters, so Mid starts at
    ''' position 10.
    ''' </summary>
    Private Function GetRmtRevision() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("REV", reply, False) Then
            Return False
        Else
            If Left(reply, 9) <> "REVISION_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                rmtRevision = Mid(reply, 10)
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the revision, requires "REVISION_OK", then re-reads it through GetRmtRevision.
    ''' </summary>
    Private Function SetRmtRevision(ByVal rev As String) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("REV_" & rev, reply, False) Then
            Return False
        Else
            If reply <> "REVISION_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetRmtRevision() Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Maps the unit's sample-rate reply onto the SPS enum and stores it in rmtSps, then sets
    ''' rmtMatome from the three cases below. Any reply outside the eight known strings is a reply
    ''' error.
    ''' </summary>
    Private Function GetSps() As Boolean
        Dim reply As String
        reply = ""
        'sps確認
        If Not GetCommandReply("SPS", reply, False) Then
            Return False
        Else
            Select Case reply
                Case "SPS_10K"
                    rmtSps = SPS.SPS_10K
                Case "SPS_5K"
                    rmtSps = SPS.SPS_5K
                Case "SPS_2.5K"
                    rmtSps = SPS.SPS_2K5
                Case "SPS_1K"
                    rmtSps = SPS.SPS_1K
                Case "SPS_500"
                    rmtSps = SPS.SPS_500
                Case "SPS_250"
                    rmtSps = SPS.SPS_250
                Case "SPS_240"
                    rmtSps = SPS.SPS_240
                Case "SPS_120"
                    rmtSps = SPS.SPS_120
                Case Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
            End Select

            Select Case Freq
                Case SPS.SPS_240
                    rmtMatome = 24
                Case SPS.SPS_120
                    rmtMatome = 12
                Case Else
                    rmtMatome = 100
            End Select
            Return True
        End If
    End Function


    ''' <summary>
    ''' Sets the sample rate and confirms it by reading it back through GetSps, so rmtSps and
    ''' rmtMatome are refreshed on success.
    ''' </summary>
    Private Function SetSps(ByVal freq As SPS) As Boolean
        Dim cmd As String
        Dim reply As String
        reply = ""
        cmd = ""
        ' The 120 and 240 rates are accepted only if the unit flag is set and every device index
        ' from 0 to Count-1 reports support. A refusal returns False without recording an error.
        If freq = SPS.SPS_120 OrElse freq = SPS.SPS_240 Then
            If Not IsRmt120_240HzAvailable Then
                Return False
            Else
                If Me.Count > 0 Then
                    For i As Integer = 0 To Count - 1
                        If Not get_Is120_240HzAvailable(i) Then
                            Return False
                        End If
                    Next
                End If
            End If

        End If
        'SPS設定
        Select Case freq
            Case SPS.SPS_10K
                cmd = "SPS_10K"
            Case SPS.SPS_5K
                cmd = "SPS_5K"
            Case SPS.SPS_2K5
                cmd = "SPS_2.5K"
            Case SPS.SPS_1K
                cmd = "SPS_1K"
            Case SPS.SPS_500
                cmd = "SPS_500"
            Case SPS.SPS_250
                cmd = "SPS_250"
            Case SPS.SPS_240
                cmd = "SPS_240"
            Case SPS.SPS_120
                cmd = "SPS_120"
            Case Else
        End Select
        ' The command is the same text GetSps expects back, for example SPS.SPS_2K5 is sent as
        ' "SPS_2.5K".
        If Not GetCommandReply(cmd, reply, False) Then
            Return False
        Else
            ' Any reply other than "SPS_OK" is a reply error; after the acknowledgement the
            ' read-back must also succeed.
            If reply = "SPS_OK" Then
                If GetSps() Then
                    Return True
                Else
                    Return False
                End If
            Else
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Maps the three range replies onto RNG.RANGE_1 to RANGE_3 in order and stores the result in
    ''' rmtRange.
    ''' </summary>
    Private Function GetRange() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("RANGE", reply, False) Then
            Return False
        Else
            Select Case reply
                Case "RANGE_3kN"
                    rmtRange = RNG.RANGE_1
                Case "RANGE_6kN"
                    rmtRange = RNG.RANGE_2
                Case "RANGE_10kN"
                    rmtRange = RNG.RANGE_3
                Case Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
            End Select
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sends the range command and confirms it only by reading the range back, because SendCommand
    ''' here does not wait for an acknowledgement reply.
    ''' </summary>
    Private Function SetRange(ByVal rg As RNG) As Boolean
        Dim cmd As String
        Dim reply As String
        reply = ""
        cmd = ""
        Select Case rg
            Case RNG.RANGE_1
                cmd = "RANGE_3kN"
            Case RNG.RANGE_2
                cmd = "RANGE_6kN"
            Case RNG.RANGE_3
                cmd = "RANGE_10kN"
        End Select
        ' The text mirrors GetRange, so RANGE_2 is sent as "RANGE_6kN" and read back as
        ' RNG.RANGE_2.
        If Not SendCommand(cmd) Then
            Return False
        Else
            If GetRange() Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads rmtFpStart; "FPSTART_" is 8 characters, so the number starts at position 9, for
    ''' example "FPSTART_50" gives 50.
    ''' </summary>
    Private Function GetFpStart() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPSTART", reply, False) Then
            Return False
        Else
            If Left(reply, 8) <> "FPSTART_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 9), rmtFpStart) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the start value, requires "FPSTART_OK", then re-reads it into rmtFpStart through
    ''' GetFpStart.
    ''' </summary>
    Private Function SetFpStart(ByVal value As Integer) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPSTART_" & value.ToString, reply, False) Then
            Return False
        Else
            If reply <> "FPSTART_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetFpStart() Then Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Reads rmtFpEnd; the 6-character "FPEND_" prefix puts the number at position 7.
    ''' </summary>
    Private Function GetFpEnd() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPEND", reply, False) Then
            Return False
        Else
            If Left(reply, 6) <> "FPEND_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 7), rmtFpEnd) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the end value, requires "FPEND_OK", then re-reads it through GetFpEnd.
    ''' </summary>
    Private Function SetFpEnd(ByVal value As Integer) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPEND_" & value.ToString, reply, False) Then
            Return False
        Else
            If reply <> "FPEND_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetFpEnd() Then Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Reads rmtFpMax; the 6-character "FPMAX_" prefix puts the number at position 7.
    ''' </summary>
    Private Function GetFpMax() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPMAX", reply, False) Then
            Return False
        Else
            If Left(reply, 6) <> "FPMAX_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 7), rmtFpMax) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the maximum, requires "FPMAX_OK", then re-reads it through GetFpMax.
    ''' </summary>
    Private Function SetFpMax(ByVal value As Integer) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPMAX_" & value.ToString, reply, False) Then
            Return False
        Else
            If reply <> "FPMAX_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetFpMax() Then Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads rmtNdFrom; "ND_FROM_" is 8 characters, so the number starts at position 9.
    ''' </summary>
    Private Function GetNdFrom() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("ND_FROM", reply, False) Then
            Return False
        Else
            If Left(reply, 8) <> "ND_FROM_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 9), rmtNdFrom) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the value, requires "ND_FROM_OK", then re-reads it through GetNdFrom.
    ''' </summary>
    Private Function SetNdFrom(ByVal value As Integer) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("ND_FROM_" & value.ToString, reply, False) Then
            Return False
        Else
            If reply <> "ND_FROM_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetNdFrom() Then Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads rmtNdTo; "ND_TO_" is 6 characters, so the number starts at position 7.
    ''' </summary>
    Private Function GetNdTo() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("ND_TO", reply, False) Then
            Return False
        Else
            If Left(reply, 6) <> "ND_TO_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 7), rmtNdTo) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes the value, requires "ND_TO_OK", then re-reads it through GetNdTo.
    ''' </summary>
    Private Function SetNdTo(ByVal value As Integer) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("ND_TO_" & value.ToString, reply, False) Then
            Return False
        Else
            If reply <> "ND_TO_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetNdTo() Then Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Read-only query: parses the number after the 6-character "TIMER_" prefix into rmtTimer.
    ''' </summary>
    Private Function GetTimer() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("TIMER", reply, False) Then
            Return False
        Else
            If Left(reply, 6) <> "TIMER_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 7), rmtTimer) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Read-only query: parses the number after the 8-character "FPCOUNT_" prefix into rmtFpCount.
    ''' </summary>
    Private Function GetFPCount() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FPCOUNT", reply, False) Then
            Return False
        Else
            If Left(reply, 8) <> "FPCOUNT_" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If Integer.TryParse(Mid(reply, 9), rmtFpCount) Then
                    Return True
                Else
                    AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the serial of the device at deviceIndex into the ByRef serial argument. The reply must
    ''' echo the index, as in "FPSERIAL_&lt;index&gt;_&lt;serial&gt;".
    ''' </summary>
    Private Function GetFPSerial(ByVal deviceIndex As Integer, ByRef serial As Integer) As Boolean
        Dim reply As String
        Dim vReply As String
        reply = ""
        vReply = ""
        ' The query is sent twice per pass and repeated until both replies are identical. There is
        ' no retry limit: the loop ends only on a matching pair or a failed query.
        Do
            If Not GetCommandReply("FPSERIAL_" & deviceIndex.ToString, reply, False) Then
                Return False
            Else
                If Not GetCommandReply("FPSERIAL_" & deviceIndex.ToString, vReply, False) Then
                    Return False
                End If
            End If
        Loop Until reply = vReply

        ' The prefix length grows with the index digits: for index 3 the expected prefix
        ' "FPSERIAL_3_" is 9 + 1 + 1 = 11 characters, and for index 12 it is 12.
        If Left(reply, "FPSERIAL_".Length + deviceIndex.ToString.Length + 1) <> "FPSERIAL_" & deviceIndex.ToString & "_" Then
            Trace.WriteLine("FPSERIAL_" & deviceIndex.ToString & ":" & reply)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        Else
            ' Substring is 0-based, so the same prefix length lands on the first serial digit;
            ' "FPSERIAL_3_42" yields 42.
            If Integer.TryParse(reply.Substring("FPSERIAL_".Length + deviceIndex.ToString.Length + 1), serial) Then
                Return True
            Else
                Trace.WriteLine("FPSERIAL_" & deviceIndex.ToString & ":" & reply)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Changes a device's serial by addressing it with its current serial, which is read from the
    ''' devices collection.
    ''' </summary>
    Private Function SetFPSerial(ByVal deviceIndex As Integer, ByVal serial As Integer) As Boolean
        Dim reply As String
        Dim fpSerial As Integer
        ' An index outside the collection, or an item that is not a Device, raises here and is
        ' reported as INDEX_ERROR before anything is sent.
        Try
            fpSerial = CType(devices.Item(deviceIndex), Device).Serial
        Catch ex As Exception
            AddSystemError(ERR.INDEX_ERROR)
            Return False
        End Try
        reply = ""
        ' The address is four-digit padded, so current serial 7 and new serial 12 send
        ' "FP_0007_SERIAL_12".
        If Not GetCommandReply("FP_" & fpSerial.ToString("0000") & "_SERIAL_" & serial.ToString, reply, False) Then
            Return False
        Else
            ' On acknowledgement the cached Device serial is updated directly, with no read-back,
            ' so later FP_ commands use the new address. Other replies return False without
            ' recording an error.
            If reply = "SERIAL_OK" Then
                CType(devices.Item(deviceIndex), Device).Serial = serial
                Return True
            Else
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Fetches one error entry from the unit per call and appends it to rmtErrorList unless the
    ''' reply is "NO_ERROR".
    ''' </summary>
    Private Function GetRmtError() As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("ERROR", reply, False) Then
            Return False
        Else
            ' The function returns True whether or not an error was appended; False means only
            ' that the query itself failed.
            If reply <> "NO_ERROR" Then
                rmtErrorList.Add(reply)
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads a device's version with the same double-read check and stores the whole reply in
    ''' dv.Version, including its "Ver." prefix.
    ''' </summary>
    Private Function GetFPVersion(ByVal dv As Device) As Boolean
        Dim reply As String
        Dim repeatReply As String
        reply = ""
        repeatReply = ""
        Do
            If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_VERSION", reply, False) Then
                Return False
            Else
                If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_VERSION", repeatReply, False) Then
                    Return False
                End If
            End If
        Loop Until (reply = repeatReply)

        ' Only the prefix is checked; the text after "Ver." is stored without parsing.
        If Left(reply, 4) = "Ver." Then
            dv.Version = reply
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_VERSION:" & reply)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the device revision with the double-read check and stores the text after the
    ''' 4-character "REV_" prefix in dv.Revision.
    ''' </summary>
    Private Function GetFPRevision(ByVal dv As Device) As Boolean
        Dim reply As String
        Dim revReply As String
        reply = ""
        revReply = ""
        Do
            If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETREV", reply, False) Then
                Return False
            Else
                If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETREV", revReply, False) Then
                    Return False
                End If
            End If
        Loop Until (reply = revReply)

        If Left(reply, 4) = "REV_" Then
            dv.Revision = reply.Substring(4)
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETREV:" & reply)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function


    ''' <summary>
    ''' Writes the device revision, requires "REV_OK", then re-reads it so dv.Revision reflects the
    ''' device.
    ''' </summary>
    Private Function SetFPRevision(ByVal dv As Device, ByVal rev As String) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETREV_" & rev, reply, False) Then
            Return False
        Else
            If reply = "REV_OK" Then
                If GetFPRevision(dv) Then
                    Return True
                Else
                    Return False
                End If
            Else
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the device type with the double-read check and stores the text after the 5-character
    ''' "TYPE_" prefix in dv.Type.
    ''' </summary>
    Private Function GetFPType(ByVal dv As Device) As Boolean
        Dim reply As String
        Dim typeReply As String
        reply = ""
        typeReply = ""
        Do
            If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_TYPE", reply, False) Then
                Return False
            Else
                If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_TYPE", typeReply, False) Then
                    Return False
                End If
            End If
        Loop Until (reply = typeReply)

        If Left(reply, 5) = "TYPE_" Then
            dv.Type = reply.Substring(5)
            Return True
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_TYPE:" & reply)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
    End Function


    ''' <summary>
    ''' Writes the device type, requires "TYPE_OK", then re-reads it through GetFPType.
    ''' </summary>
    Private Function SetFPType(ByVal dv As Device, ByVal type As String) As Boolean
        Dim reply As String
        reply = ""
        If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_TYPE_" & type, reply, False) Then
            Return False
        Else
            If reply = "TYPE_OK" Then
                If GetFPType(dv) Then
                    Return True
                Else
                    Return False
                End If
            Else
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Reads the amplifier gains of every range, one double-read query per range (sent 1-based).
    ''' The reply holds 24 comma-separated fields: the 12 first-stage gains, then the 12
    ''' second-stage gains, channels in CH_IN order.
    ''' </summary>
    Private Function GetFPGain(ByVal dv As Device) As Boolean
        ' Any single failed range aborts the whole read, possibly after earlier ranges have
        ' already been written into dv.
        Dim reply As String
        Dim repeatReply As String
        For rg As RNG = RNG.RANGE_1 To RNG.RANGE_3
            ' The expected reply header repeats the same range number as the command, so a reply
            ' for a different range fails the prefix check.
            Dim cmd As String = "FP_" & dv.Serial.ToString("0000") & "_GET_IA_GAIN_" & (rg + 1).ToString
            Dim head As String = "IA_GAIN_" & (rg + 1).ToString & "_"
            reply = ""
            repeatReply = ""
            ' Double-read until two consecutive replies match, with no retry limit, as in the
            ' other device queries.
            Do
                If Not GetCommandReply(cmd, reply, False) Then
                    Return False
                Else
                    If Not GetCommandReply(cmd, repeatReply, False) Then
                        Return False
                    End If
                End If
            Loop Until (reply = repeatReply)

            ' The split is done before the header check; a reply that is too short is still
            ' rejected by the check below.
            Dim gains() As String = Mid(reply, head.Length + 1).Split(","c)
            ' Both the header and an exact count of 24 fields are required, so a truncated reply
            ' is rejected before any gain is written.
            If Left(reply, head.Length) <> head OrElse gains.Length <> 24 Then
                Trace.WriteLine(cmd & ":" & reply)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            End If
            ' Fields are read stage-major: with 12 channels per stage, the third channel of STAGE2
            ' is field 12 + 2 = 14 (0-based).
            Dim index As Integer = 0
            For stage As AMP_STAGE = AMP_STAGE.STAGE1 To AMP_STAGE.STAGE2
                For ch As CH_IN = CH_IN.X12 To CH_IN.X3
                    ' Each field is parsed straight into dv's indexed gain slot; a bad field stops
                    ' the read, leaving earlier slots already updated.
                    If Not Integer.TryParse(gains(index), dv(rg, stage, ch)) Then
                        Trace.WriteLine(cmd & ":" & reply)
                        AddSystemError(ERR.REPLY_ERROR)
                        Return False
                    End If
                    index += 1
                Next
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Sets one gain for one range, stage and channel, then re-reads all gains so the Device
    ''' mirrors the device.
    ''' </summary>
    Private Function SetFPGain(ByVal dv As Device, ByVal rg As RNG, ByVal stage As AMP_STAGE, ByVal ch As CH_IN, ByVal gain As Integer) As Boolean
        Dim reply As String
        Dim cmd As String
        reply = ""

        ' The command carries the channel, sent 1-based as ch + 1, and the gain, but no range
        ' field.
        If stage = AMP_STAGE.STAGE1 Then
            cmd = "FP_" & dv.Serial.ToString("0000") & "_IA_GAIN_1ST_" & (ch + 1).ToString & "_" & gain.ToString
        Else
            cmd = "FP_" & dv.Serial.ToString("0000") & "_IA_GAIN_2ND_" & (ch + 1).ToString & "_" & gain.ToString
        End If
        ' Because the command has no range, the unit is first switched to rg when the current
        ' Range differs; a failed switch aborts before the gain is sent.
        If Me.Range <> rg Then
            If Not SetRange(rg) Then Return False
        End If
        If Not GetCommandReply(cmd, reply, False) Then
            Return False
        Else
            ' The expected acknowledgement depends on the stage, so a STAGE1 write answered with
            ' "GAIN_2ND_OK" is a reply error.
            If ((stage = AMP_STAGE.STAGE1) And reply <> "GAIN_1ST_OK") OrElse ((stage = AMP_STAGE.STAGE2) And reply <> "GAIN_2ND_OK") Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                ' The read-back covers every range, sending three double-read queries after the
                ' single write.
                If GetFPGain(dv) Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the DAC offsets with the double-read check; the reply must hold exactly 12
    ''' comma-separated fields after "DAC_OFFSET_".
    ''' </summary>
    Private Function GetFPDACOffset(ByVal dv As Device) As Boolean
        Dim reply As String
        Dim repeatReply As String
        Dim index As Integer
        Dim mode As OUT_MODE
        reply = ""
        repeatReply = ""
        Do
            If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET", reply, False) Then
                Return False
            Else
                If Not GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET", repeatReply, False) Then
                    Return False
                End If
            End If
        Loop Until (reply = repeatReply)

        If Left(reply, "DAC_OFFSET_".Length) <> "DAC_OFFSET_" Then
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET:" & reply)
            AddSystemError(ERR.REPLY_ERROR)
            Return False
        Else
            Dim offsets() As String
            ' Substring is 0-based, so the prefix length alone skips the prefix and leaves only
            ' the values to split.
            offsets = reply.Substring("DAC_OFFSET_".Length).Split(","c)
            If offsets.Length <> 12 Then
                Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET:" & reply)
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                index = 0
                ' Devices without current output read offsets only up to OUT_MODE_VOLTAGE, while
                ' current-capable devices continue through OUT_MODE_CURRENT.
                If dv.IsCurrentAvailable Then
                    mode = OUT_MODE.OUT_MODE_CURRENT
                Else
                    mode = OUT_MODE.OUT_MODE_VOLTAGE
                End If
                ' Six offsets are read per mode in reply order, so the first six fields fill the
                ' first mode and the next six the following one.
                For m As OUT_MODE = 0 To mode
                    For ch As CH_OUT = 0 To 5
                        If Not Integer.TryParse(offsets(index), dv.DACOffset(m, ch)) Then
                            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET:" & reply)
                            AddSystemError(ERR.REPLY_ERROR)
                            Return False
                        Else
                            index += 1
                        End If
                    Next
                Next
                Return True
            End If
        End If
    End Function


    ''' <summary>
    ''' Writes one DAC offset, requires "DAC_OFFSET_OK", then re-reads every offset through
    ''' GetFPDACOffset.
    ''' </summary>
    Private Function SetFPDACOffset(ByVal dv As Device, ByVal mode As OUT_MODE, ByVal ch As CH_OUT, ByVal offset As Integer) As Boolean
        Dim reply As String
        Dim cmd As String
        reply = ""
        cmd = ""


        ' Voltage channels are sent as 1 to 6 and other modes as 7 to 12, so channel index 2 in
        ' current mode is sent as 2 + 1 + 6 = 9.
        If mode = OUT_MODE.OUT_MODE_VOLTAGE Then
            cmd = "FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET_" & (ch + 1).ToString & "_" & offset.ToString
        Else
            cmd = "FP_" & dv.Serial.ToString("0000") & "_DAC_OFFSET_" & (ch + 1 + 6).ToString & "_" & offset.ToString
        End If
        If Not GetCommandReply(cmd, reply, False) Then
            Return False
        Else
            If reply <> "DAC_OFFSET_OK" Then
                AddSystemError(ERR.REPLY_ERROR)
                Return False
            Else
                If GetFPDACOffset(dv) Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function
End Class
