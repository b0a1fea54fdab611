' Reads and writes per-device settings on FP units through text commands of the form
' FP_<serial>_<verb>, each sent with GetCommandReply. The Get methods copy parsed replies into
' fields of the Device passed in. Each Set method sends one command, checks for an exact OK
' string, and then calls the matching Get so the Device reflects what the unit reports. Every
' method returns False on the first failed exchange, and unrecognised replies are also traced and
' recorded as ERR.REPLY_ERROR. Option Strict forces the explicit CType conversions used to build
' the numeric parts of commands.
Option Strict On
Imports Dalrizo.FT

Partial Public Class FP

#Region "FP IF"

    ''' <summary>
    ''' Reads the unit's OLD flag into dv.Old, accepting only the literal replies OLD_0 and OLD_1.
    ''' </summary>
    Private Function GetFPOld(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        ' Sends the same query twice per pass and repeats until both replies are identical, so a
        ' value changing or garbled between reads is not accepted; each pass issues two fresh
        ' queries rather than comparing with the previous pass.
        Do
            ' The serial is padded to four digits, so serial 7 produces the command
            ' FP_0007_GET_OLD. A failed exchange returns False at once, with no error added here.
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_OLD", reply1, False) Then
                Return False
            End If
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_OLD", reply2, False) Then
                Return False
            End If
        Loop While reply1 <> reply2
        ' Matching is exact and case-sensitive, so a reply such as "OLD_1 " with trailing space
        ' falls through to the error branch.
        If reply1 = "OLD_0" Then
            dv.Old = False
        ElseIf reply1 = "OLD_1" Then
            dv.Old = True
        Else
            ' The trace line pairs the command with the raw reply after a colon, and dv.Old is
            ' left unchanged on this path.
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_OLD:" & reply1)
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends the enum's integer value as the mode number, then reads the mode back so dv.CalcMode
    ''' comes from the unit's own report rather than from the value requested.
    ''' </summary>
    Private Function SetFPCalcMode(ByVal dv As Device, ByVal value As CALC_MODE) As Boolean
        Dim reply As String = ""
        Dim command As String = ""
        command = "FP_" & dv.Serial.ToString("0000") & "_SET_CALCMODE_" & CType(value, Integer).ToString
        If Not Me.GetCommandReply(command, reply, False) Then
            Return False
        End If
        ' The set reply is read once, not doubled, and must equal SET_CALCMODE_OK exactly.
        If reply <> "SET_CALCMODE_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' A True result needs both the set and the readback to succeed; if the readback fails, the
        ' unit may already be in the new mode while dv.CalcMode still holds the old one.
        If Me.GetFPCalcMode(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the calculation mode using the same double-read agreement loop as GetFPOld.
    ''' </summary>
    Private Function GetFPCalcMode(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        Do
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_CALCMODE", reply1, False) Then
                Return False
            End If
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_CALCMODE", reply2, False) Then
                Return False
            End If
        Loop While reply1 <> reply2
        ' The reply digit is mapped by name here, independently of the CALC_MODE integer values:
        ' CALCMODE_0 gives FP, CALCMODE_1 gives IN8_OUT6, CALCMODE_2 gives SELROZO_CLUTCH, and
        ' anything else is an error.
        If reply1 = "CALCMODE_0" Then
            dv.CalcMode = CALC_MODE.FP
        ElseIf reply1 = "CALCMODE_1" Then
            dv.CalcMode = CALC_MODE.IN8_OUT6
        ElseIf reply1 = "CALCMODE_2" Then
            dv.CalcMode = CALC_MODE.SELROZO_CLUTCH
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_CALCMODE:" & reply1)
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fills dv.Itf_3x3_1 one entry at a time, nine positions (0 to 8) for each range from RANGE_1
    ''' through RANGE_3, each entry read with the double-read agreement loop. A failure partway
    ''' leaves earlier entries updated and later ones untouched.
    ''' </summary>
    Private Function GetFPItf_3x3_1(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        ' The loop visits every integer between the two enum values, and the wire range number is
        ' that integer plus one.
        For range As RNG = RNG.RANGE_1 To RNG.RANGE_3
            For pos As Integer = 0 To 8
                Do
                    ' For range integer 0 and position 4 on serial 12, the command is
                    ' FP_0012_GETITF_1_1_4.
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_1_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply1, False) Then
                        Return False
                    End If
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_1_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply2, False) Then
                        Return False
                    End If
                Loop While reply1 <> reply2
                ' The prefix check is ordinal, so it is independent of the current culture.
                If Not reply1.StartsWith("ITF_1_", StringComparison.Ordinal) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_1_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                ' Six is the length of "ITF_1_", so a reply of ITF_1_0.25 leaves "0.25" to parse.
                Dim value As String = reply1.Substring(6)
                ' Single.TryParse uses the current culture, matching the Single.ToString
                ' formatting that SetFPItf_3x3_1 uses when sending values.
                If Not Single.TryParse(value, dv.Itf_3x3_1(range, pos)) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_1_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same procedure as GetFPItf_3x3_1, but with command GETITF_2, reply prefix ITF_2_ and target
    ''' dv.Itf_3x3_2; the prefix is also six characters long.
    ''' </summary>
    Private Function GetFPItf_3x3_2(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        For range As RNG = RNG.RANGE_1 To RNG.RANGE_3
            For pos As Integer = 0 To 8
                Do
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_2_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply1, False) Then
                        Return False
                    End If
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_2_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply2, False) Then
                        Return False
                    End If
                Loop While reply1 <> reply2
                If Not reply1.StartsWith("ITF_2_", StringComparison.Ordinal) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_2_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                Dim value As String = reply1.Substring(6)
                If Not Single.TryParse(value, dv.Itf_3x3_2(range, pos)) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_2_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same procedure as GetFPItf_3x3_1, but with command GETITF_3, reply prefix ITF_3_ and target
    ''' dv.Itf_3x3_3.
    ''' </summary>
    Private Function GetFPItf_3x3_3(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        For range As RNG = RNG.RANGE_1 To RNG.RANGE_3
            For pos As Integer = 0 To 8
                Do
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_3_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply1, False) Then
                        Return False
                    End If
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_3_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply2, False) Then
                        Return False
                    End If
                Loop While reply1 <> reply2
                If Not reply1.StartsWith("ITF_3_", StringComparison.Ordinal) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_3_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                Dim value As String = reply1.Substring(6)
                If Not Single.TryParse(value, dv.Itf_3x3_3(range, pos)) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_3_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Same procedure as GetFPItf_3x3_1, but with command GETITF_4, reply prefix ITF_4_ and target
    ''' dv.Itf_3x3_4.
    ''' </summary>
    Private Function GetFPItf_3x3_4(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        For range As RNG = RNG.RANGE_1 To RNG.RANGE_3
            For pos As Integer = 0 To 8
                Do
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_4_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply1, False) Then
                        Return False
                    End If
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_4_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply2, False) Then
                        Return False
                    End If
                Loop While reply1 <> reply2
                If Not reply1.StartsWith("ITF_4_", StringComparison.Ordinal) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_4_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                Dim value As String = reply1.Substring(6)
                If Not Single.TryParse(value, dv.Itf_3x3_4(range, pos)) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_4_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes one entry of table 1 on the unit, then re-reads the whole table, so a single change
    ''' costs one set plus two queries for every range and position.
    ''' </summary>
    Private Function SetFPItf_3x3_1(ByVal dv As Device, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single) As Boolean
        Dim reply As String = ""
        ' The value goes out as Single.ToString in the current culture, so 0.5 is sent as
        ' SETITF_1_<range>_<pos>_0.5 where the decimal separator is a point.
        If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETITF_1_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & "_" & value.ToString, reply, False) Then
            Return False
        End If
        ' The reply must be exactly SETITF_1_OK; on any other reply the table is not re-read and
        ' dv keeps its previous values.
        If reply <> "SETITF_1_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        ' The full re-read, not the requested value, is what lands in dv.Itf_3x3_1.
        If Me.GetFPItf_3x3_1(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same as SetFPItf_3x3_1 for table 2, checking SETITF_2_OK and re-reading through
    ''' GetFPItf_3x3_2.
    ''' </summary>
    Private Function SetFPItf_3x3_2(ByVal dv As Device, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single) As Boolean
        Dim reply As String = ""
        If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETITF_2_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & "_" & value.ToString, reply, False) Then
            Return False
        End If
        If reply <> "SETITF_2_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Me.GetFPItf_3x3_2(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same as SetFPItf_3x3_1 for table 3, checking SETITF_3_OK and re-reading through
    ''' GetFPItf_3x3_3.
    ''' </summary>
    Private Function SetFPItf_3x3_3(ByVal dv As Device, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single) As Boolean
        Dim reply As String = ""
        If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETITF_3_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & "_" & value.ToString, reply, False) Then
            Return False
        End If
        If reply <> "SETITF_3_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Me.GetFPItf_3x3_3(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same as SetFPItf_3x3_1 for table 4, checking SETITF_4_OK and re-reading through
    ''' GetFPItf_3x3_4.
    ''' </summary>
    Private Function SetFPItf_3x3_4(ByVal dv As Device, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single) As Boolean
        Dim reply As String = ""
        If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETITF_4_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & "_" & value.ToString, reply, False) Then
            Return False
        End If
        If reply <> "SETITF_4_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Me.GetFPItf_3x3_4(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the 12-channel enable state into dv.Is12chIn using the double-read agreement loop.
    ''' </summary>
    Private Function GetFP12chEnable(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        Do
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_12CH_ENABLE", reply1, False) Then
                Return False
            End If
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_12CH_ENABLE", reply2, False) Then
                Return False
            End If
        Loop While reply1 <> reply2
        ' The only accepted replies are 12CH_ENABLE and 12CH_DISABLE.
        If reply1 = "12CH_ENABLE" Then
            dv.Is12chIn = True
        ElseIf reply1 = "12CH_DISABLE" Then
            dv.Is12chIn = False
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_12CH_ENABLE:" & reply1)
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Switches 12-channel input on or off, then reads the state back into dv.Is12chIn.
    ''' </summary>
    Private Function SetFP12chEnable(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim reply As String = ""
        Dim command As String = ""
        ' The Boolean picks the command suffix: True sends _ON and False sends _OFF.
        If value = True Then
            command = "FP_" & dv.Serial.ToString("0000") & "_SET_12CH_ENABLE_ON"
        Else
            command = "FP_" & dv.Serial.ToString("0000") & "_SET_12CH_ENABLE_OFF"
        End If
        If Not Me.GetCommandReply(command, reply, False) Then
            Return False
        End If
        ' Both ON and OFF share the same success reply, SET_12CH_ENABLE_OK.
        If reply <> "SET_12CH_ENABLE_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Me.GetFP12chEnable(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the 6x12 enable state into dv.Is6x12, accepting only 6X12_ENABLE or 6X12_DISABLE after
    ''' the double-read loop agrees.
    ''' </summary>
    Private Function GetFP6x12Enable(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        Do
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_6X12ENABLE", reply1, False) Then
                Return False
            End If
            If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_6X12ENABLE", reply2, False) Then
                Return False
            End If
        Loop While reply1 <> reply2
        If reply1 = "6X12_ENABLE" Then
            dv.Is6x12 = True
        ElseIf reply1 = "6X12_DISABLE" Then
            dv.Is6x12 = False
        Else
            Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_6X12ENABLE:" & reply1)
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same set-then-readback flow as SetFP12chEnable, using the SET_6X12ENABLE_ON and
    ''' SET_6X12ENABLE_OFF commands and the SET_6X12ENABLE_OK reply.
    ''' </summary>
    Private Function SetFP6x12Enable(ByVal dv As Device, ByVal value As Boolean) As Boolean
        Dim reply As String = ""
        Dim command As String = ""
        If value = True Then
            command = "FP_" & dv.Serial.ToString("0000") & "_SET_6X12ENABLE_ON"
        Else
            command = "FP_" & dv.Serial.ToString("0000") & "_SET_6X12ENABLE_OFF"
        End If
        If Not Me.GetCommandReply(command, reply, False) Then
            Return False
        End If
        If reply <> "SET_6X12ENABLE_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Me.GetFP6x12Enable(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills dv.Itf_6x12 with 72 positions (0 to 71) per range, each read twice until both replies
    ''' agree. It follows the same flow as the 3x3 readers, so at least 144 queries go out per
    ''' range.
    ''' </summary>
    Private Function GetFPItf_6x12(ByVal dv As Device) As Boolean
        Dim reply1 As String = ""
        Dim reply2 As String = ""
        For range As RNG = RNG.RANGE_1 To RNG.RANGE_3
            ' Seventy-two positions match a 6 by 12 table flattened into a single index.
            For pos As Integer = 0 To 71
                Do
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_6X12_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply1, False) Then
                        Return False
                    End If
                    If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GETITF_6X12_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString, reply2, False) Then
                        Return False
                    End If
                Loop While reply1 <> reply2
                If Not reply1.StartsWith("ITF_6X12_", StringComparison.Ordinal) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_6X12_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                ' Nine is the length of "ITF_6X12_", so ITF_6X12_-1.5 leaves "-1.5" to parse.
                Dim value As String = reply1.Substring(9)
                If Not Single.TryParse(value, dv.Itf_6x12(range, pos)) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GETITF_6X12_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & ":" & reply1)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes one 6x12 entry, then re-reads the entire 6x12 table through GetFPItf_6x12, which is
    ''' the slowest readback in this group.
    ''' </summary>
    Private Function SetFPItf_6x12(ByVal dv As Device, ByVal range As RNG, ByVal pos As Integer, ByVal value As Single) As Boolean
        Dim reply As String = ""
        ' The range is sent as its enum integer plus one, and the value uses current-culture
        ' Single formatting, as in the 3x3 setters.
        If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_SETITF_6X12_" & (CType(range, Integer) + 1).ToString & "_" & pos.ToString & "_" & value.ToString, reply, False) Then
            Return False
        End If
        If reply <> "SETITF_6X12_OK" Then
            Me.AddSystemError(ERR.REPLY_ERROR)
            Return False
        End If
        If Me.GetFPItf_6x12(dv) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads integer zero-tuning values for each range and input channel into dv.ZeroTuning,
    ''' indexed by the CH_IN value rather than by the wire channel number.
    ''' </summary>
    Private Function GetFPZeroTuning(ByVal dv As Device) As Boolean
        ' On a device without zero tuning this returns True without sending anything, so
        ' dv.ZeroTuning keeps whatever it held.
        If Not dv.IsZeroTuningAvailable Then
            Return True
        End If
        Dim reply As String = ""
        Dim ch As Integer = 0
        For range As RNG = RNG.RANGE_1 To RNG.RANGE_3
            ' Only CH_IN values whose integers lie between X12 and X3 are visited, in integer
            ' order, so which channels are read depends on the enum's numbering.
            For chIn As CH_IN = CH_IN.X12 To CH_IN.X3
                ' Maps each CH_IN to the channel number the unit expects, from 0 to 11; for
                ' example, Y2 becomes 4, giving FP_<serial>_GET_ZEROTUNING_<range>_4.
                Select Case chIn
                    Case CH_IN.X1
                        ch = 0
                    Case CH_IN.Y1
                        ch = 1
                    Case CH_IN.Z1
                        ch = 2
                    Case CH_IN.X12
                        ch = 3
                    Case CH_IN.Y2
                        ch = 4
                    Case CH_IN.Z2
                        ch = 5
                    Case CH_IN.X3
                        ch = 6
                    Case CH_IN.Y23
                        ch = 7
                    Case CH_IN.Z3
                        ch = 8
                    Case CH_IN.X34
                        ch = 9
                    Case CH_IN.Y14
                        ch = 10
                    Case CH_IN.Z4
                        ch = 11
                    Case Else
                        ' The For loop steps through every integer from X12 to X3. Any value in
                        ' that span without a case here throws instead of returning False.
                        Throw New ApplicationException("設定もれ")
                End Select
                ' Unlike the other reads, each zero-tuning value is queried only once, with no
                ' agreement loop.
                If Not Me.GetCommandReply("FP_" & dv.Serial.ToString("0000") & "_GET_ZEROTUNING_" & (CType(range, Integer) + 1).ToString & "_" & ch.ToString, reply, False) Then
                    Return False
                End If
                ' Entries read before a bad reply keep their new values, and the remaining entries
                ' are not read.
                If Not reply.StartsWith("ZEROTUNING_", StringComparison.Ordinal) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_ZEROTUNING_" & (CType(range, Integer) + 1).ToString & "_" & ch.ToString & ":" & reply)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
                ' Eleven is the length of "ZEROTUNING_", so ZEROTUNING_-3 leaves "-3".
                Dim p As String = reply.Substring(11)
                ' Integer.TryParse rejects fractional text such as "1.5", which is treated as a
                ' reply error.
                If Not Integer.TryParse(p, dv.ZeroTuning(range, chIn)) Then
                    Trace.WriteLine("FP_" & dv.Serial.ToString("0000") & "_GET_ZEROTUNING_" & (CType(range, Integer) + 1).ToString & "_" & ch.ToString & ":" & reply)
                    Me.AddSystemError(ERR.REPLY_ERROR)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

#End Region

End Class
