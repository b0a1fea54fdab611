Option Strict On
Option Explicit On

Partial Public Class FP
    Private f As Integer


#Region "偏向電流DAゼロ 7ch"

    ''' <summary>
    ''' This overload fixes the mode to voltage output. The current-output zero is reachable only
    ''' through the three-argument overload.
    ''' </summary>
    Public Property FPDACZero(ByVal deviceIndex As Integer, ByVal ch As CH_OUT) As Integer
        Get
            ' The two-argument getter always reads the voltage-mode zero, whatever FPOutMode
            ' currently holds for the device.
            Return FPDACZero(deviceIndex, ch, FP.OUT_MODE.OUT_MODE_VOLTAGE)
        End Get
        Set(ByVal value As Integer)
            ' Assignment goes through the three-argument setter, so the same compare-then-write
            ' rule and INDEX_ERROR logging apply here.
            FPDACZero(deviceIndex, ch, FP.OUT_MODE.OUT_MODE_VOLTAGE) = value
        End Set
    End Property

    ''' <summary>
    ''' Each pair of mode and ch has its own zero. The getter reads it from the Device object, and
    ''' the setter forwards only changed values to SetFPDACZero.
    ''' </summary>
    Public Property FPDACZero(ByVal deviceIndex As Integer, ByVal ch As CH_OUT, ByVal mode As OUT_MODE) As Integer
        Get
            ' When the lookup fails, INDEX_ERROR is logged and -1 is returned in place of a value.
            ' The numeric getters below follow the same pattern.
            Try
                ' Any exception lands in the Catch below: one raised while indexing devices, while
                ' casting the element, or while reading DACZero for the given mode and ch. A
                ' Nothing element passes DirectCast and then fails at the member access.
                Return DirectCast(devices(deviceIndex), Device).DACZero(mode, ch)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                ' The return value alone cannot tell a failure from a stored -1. Only the recorded
                ' system error shows the difference.
                Return -1
            End Try
        End Get
        Set(ByVal value As Integer)
            Try
                ' Reading the current value first means an unchanged assignment sends nothing. The
                ' devices lookup and cast run again on the next line, so both evaluations must
                ' succeed before SetFPDACZero is reached.
                If DirectCast(devices(deviceIndex), Device).DACZero(mode, ch) = value Then
                    Return
                End If
                SetFPDACZero(DirectCast(devices(deviceIndex), Device), mode, ch, value)
            Catch ex As Exception
                ' Exceptions thrown inside SetFPDACZero are caught here too. They are logged as
                ' INDEX_ERROR, not under a cause of their own.
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "偏向電流DAデータ 7ch"

    ''' <summary>
    ''' There is no getter and no compare against a stored value, so every in-range assignment calls
    ''' SetFPDACData, even when it repeats the last value.
    ''' </summary>
    Public WriteOnly Property FPDACData(ByVal deviceIndex As Integer, ByVal ch As CH_OUT) As Integer
        Set(ByVal value As Integer)
            ' The range check runs before the device is looked up. An out-of-range value therefore
            ' returns silently even when deviceIndex is also invalid, and nothing is logged.
            If value < DAC_DATA_MIN OrElse DAC_DATA_MAX < value Then
                Return
            End If
            Try
                ' The bounds are inclusive, so a value equal to DAC_DATA_MIN or DAC_DATA_MAX
                ' reaches this call.
                SetFPDACData(DirectCast(devices(deviceIndex), Device), ch, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "偏向電流DAテスト 7ch"

    ''' <summary>
    ''' Both True and False are passed on every time. Repeated assignments are not filtered out.
    ''' </summary>
    Public WriteOnly Property FPDACTest(ByVal deviceIndex As Integer) As Boolean
        Set(ByVal value As Boolean)
            Try
                ' Any exception, including one raised by SetFPDACTest itself, is recorded as
                ' INDEX_ERROR. There is no value check because the argument is a Boolean.
                SetFPDACTest(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "実測値"

    ''' <summary>
    ''' The value is addressed by range and by pos within that range. In the getter, an exception
    ''' caused by a bad range or pos is logged as INDEX_ERROR, the same as a bad device index.
    ''' </summary>
    Public Property FPItf(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Try
                ' range is a zero-based RNG, so RANGE_1 reads the first range. pos is not checked
                ' here before Itf is read.
                Return DirectCast(devices(deviceIndex), Device).Itf(range, pos)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                ' The literal -1 widens to Single -1.0. As with the Integer properties, a stored
                ' -1.0 and a failed lookup look the same to the caller.
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            ' This is an exact Single comparison. A value that differs only in its last bit still
            ' counts as a change and is written, as it is for the other Single properties below.
            Try
                ' NaN never compares equal, not even to a stored NaN, so assigning NaN always
                ' reaches SetFPItf.
                If DirectCast(devices(deviceIndex), Device).Itf(range, pos) = value Then
                    Return
                End If
                SetFPItf(DirectCast(devices(deviceIndex), Device), range, pos, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "トリガレベル 7ch"

    ''' <summary>
    ''' Trigger level is held per output channel only, with no range index, unlike FPFullScale.
    ''' </summary>
    Public Property FPTrigLevel(ByVal deviceIndex As Integer, ByVal ch As CH_OUT) As Single
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).TrigLevel(ch)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                ' Only a level that differs exactly from the stored one is forwarded to
                ' SetFPTrigLevel.
                If DirectCast(devices(deviceIndex), Device).TrigLevel(ch) = value Then
                    Return
                End If
                SetFPTrigLevel(DirectCast(devices(deviceIndex), Device), ch, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "フルスケール量"

    ''' <summary>
    ''' Full scale is stored per range and per output channel (CH_OUT).
    ''' </summary>
    Public Property FPFullScale(ByVal deviceIndex As Integer, ByVal range As RNG, _
     ByVal ch As CH_OUT) As Single
        Get
            Try
                ' FullScale is indexed as (range, ch), the same order as this property's
                ' parameters.
                Return DirectCast(devices(deviceIndex), Device).FullScale(range, ch)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                If DirectCast(devices(deviceIndex), Device).FullScale(range, ch) = value Then
                    Return
                End If
                ' The writer is SetFPFs, which receives the same range and ch pair that was
                ' compared above.
                SetFPFs(DirectCast(devices(deviceIndex), Device), range, ch, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "プリアンプゲイン6ch"

    ''' <summary>
    ''' Unlike the output-channel properties, this value is indexed by input channel (CH_IN) and by
    ''' range.
    ''' </summary>
    Public Property FPPrf(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal ch As CH_IN) As Single
        Get
            Try
                ' Each RNG value addresses a separate gain for the same input channel. For
                ' example, RANGE_1 and RANGE_3 of X12 are two different entries.
                Return DirectCast(devices(deviceIndex), Device).Prf(range, ch)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                If DirectCast(devices(deviceIndex), Device).Prf(range, ch) = value Then
                    Return
                End If
                SetFPPrf(DirectCast(devices(deviceIndex), Device), range, ch, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "質量欠損"

    ''' <summary>
    ''' This property is indexed by input channel alone and takes no range argument, unlike FPPrf.
    ''' </summary>
    Public Property FPNpu(ByVal deviceIndex As Integer, ByVal ch As CH_IN) As Single
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).Npu(ch)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                If DirectCast(devices(deviceIndex), Device).Npu(ch) = value Then
                    Return
                End If
                ' SetFPNpu receives only the channel and the value. An unchanged value never
                ' reaches it.
                SetFPNpu(DirectCast(devices(deviceIndex), Device), ch, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "FPTime周期"

    ''' <summary>
    ''' One value is held for each sampling rate given by freq.
    ''' </summary>
    Public Property FPTimePrf(ByVal deviceIndex As Integer, ByVal freq As SPS) As Integer
        Get
            Try
                ' freq is passed as the SPS enum, whose underlying value is the rate itself. For
                ' example, SPS_2K5 is 2500 and SPS_240 is 240.
                Return DirectCast(devices(deviceIndex), Device).TimePrf(freq)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Integer)
            Try
                If DirectCast(devices(deviceIndex), Device).TimePrf(freq) = value Then
                    ' This is an Integer comparison, so an equal period is not sent again.
                    Return
                End If
                SetFPTimePrf(DirectCast(devices(deviceIndex), Device), freq, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region


#Region "係数A"

    ''' <summary>
    ''' A is one value per device, with no channel or range index. FPB follows the same pattern for
    ''' B.
    ''' </summary>
    Public Property FPA(ByVal deviceIndex As Integer) As Single
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).A
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                If DirectCast(devices(deviceIndex), Device).A = value Then
                    Return
                End If
                ' SetFPA is called only when the new value differs exactly from the stored A.
                SetFPA(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "係数B"

    Public Property FPB(ByVal deviceIndex As Integer) As Single
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).B
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                If DirectCast(devices(deviceIndex), Device).B = value Then
                    Return
                End If
                SetFPB(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "アジマスゼロ"


    ''' <summary>
    ''' Az0 is one value per device. This property does not consult the enable flag when reading it.
    ''' </summary>
    Public Property FPAz0(ByVal deviceIndex As Integer) As Single
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).Az0
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                If DirectCast(devices(deviceIndex), Device).Az0 = value Then
                    Return
                End If
                ' Nothing here checks IsAz0Enable. Any changed value is passed to SetFPAz0,
                ' whatever the enable flag holds.
                SetFPAz0(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property


#End Region

#Region "アジマスゼロの有効化(無効の場合には必ず値は0とする"

    ''' <summary>
    ''' The getter reports False both for a disabled setting and for a failed lookup.
    ''' </summary>
    Public Property IsFPAz0Enable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).IsAz0Enable
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
        Set(ByVal value As Boolean)
            Try
                If DirectCast(devices(deviceIndex), Device).IsAz0Enable = value Then
                    Return
                End If
                ' SetFPAz0Enable is called only when the flag actually changes. This setter does
                ' not touch Az0 itself.
                SetFPAz0Enable(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property

#End Region

#Region "出力リミットの有効化"

    Public Property IsFPOutLimited(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' False comes back both when limiting is off and when the lookup fails.
                Return DirectCast(devices(deviceIndex), Device).IsOutLimited
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
        Set(ByVal value As Boolean)
            Try
                If DirectCast(devices(deviceIndex), Device).IsOutLimited = value Then
                    Return
                End If
                ' This setter changes only the on/off flag. The limit values themselves are set
                ' through FPOutPositiveLimit and FPOutNegativeLimit.
                SetFPOutLimit(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "出力リミット(+)"

    Public Property FPOutPositiveLimit(ByVal deviceIndex As Integer) As Integer
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).PosLimit
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Integer)
            Try
                If DirectCast(devices(deviceIndex), Device).PosLimit = value Then
                    Return
                End If
                ' The value is compared only with the stored PosLimit. It is forwarded whatever
                ' IsOutLimited or NegLimit currently hold.
                SetFPPosLimit(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "出力リミット(-)"

    Public Property FPOutNegativeLimit(ByVal deviceIndex As Integer) As Integer
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).NegLimit
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Integer)
            Try
                If DirectCast(devices(deviceIndex), Device).NegLimit = value Then
                    Return
                End If
                ' As with the positive limit, only a change from the stored NegLimit is sent to
                ' SetFPNegLimit.
                SetFPNegLimit(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "8x8動作の有効可否"

    ''' <summary>
    ''' This is a read-only capability flag. No setter in this class changes it.
    ''' </summary>
    Public ReadOnly Property Is8x8Available(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' This getter only reports the capability. The 8x8 state itself is read and
                ' changed through Is8x8Enable.
                Return DirectCast(devices(deviceIndex), Device).Is8x8Available
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
    End Property
#End Region

#Region "8x8動作の有効化"

    Public Property Is8x8Enable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' Failures give False here, the same value a device with 8x8 operation off
                ' reports.
                Return DirectCast(devices(deviceIndex), Device).Is8x8
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
        Set(ByVal value As Boolean)
            ' This setter does not check Is8x8Available. Any change is passed to SetFP8x8Enable.
            Try
                If DirectCast(devices(deviceIndex), Device).Is8x8 = value Then
                    Return
                End If
                SetFP8x8Enable(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "電流型出力の有効可否"

    Public ReadOnly Property IsCurrentAvailable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' FPOutMode's setter reads this same flag and drops mode changes while it is
                ' False.
                Return DirectCast(devices(deviceIndex), Device).IsCurrentAvailable
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
    End Property
#End Region

#Region "電流型出力/電圧型出力"

    Public Property FPOutMode(ByVal deviceIndex As Integer) As OUT_MODE
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).OutMode
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                ' When the lookup fails, voltage output is reported after INDEX_ERROR is logged.
                Return OUT_MODE.OUT_MODE_VOLTAGE
            End Try
        End Get
        Set(ByVal value As OUT_MODE)
            ' If the device has no current output, the assignment is dropped without logging an
            ' error. Because the capability test comes first, the stored mode is not compared in
            ' that case.
            Try
                ' Example: a device with current output has OutMode at OUT_MODE_VOLTAGE. Assigning
                ' OUT_MODE_CURRENT passes both tests and calls SetFPOutMode, while assigning
                ' OUT_MODE_VOLTAGE returns here.
                If DirectCast(devices(deviceIndex), Device).IsCurrentAvailable = False OrElse DirectCast(devices(deviceIndex), Device).OutMode = value Then
                    Return
                End If
                SetFPOutMode(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "スタートアップ動作の有効可否"

    Public ReadOnly Property IsStartupAvailable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' FPStartup's setter consults this flag before it compares Startup.
                Return DirectCast(devices(deviceIndex), Device).IsStartupAvailable
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
    End Property
#End Region

#Region "スタートアップ時の動作"

    Public Property FPStartup(ByVal deviceIndex As Integer) As STARTUP
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).Startup
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                ' When the lookup fails, STARTUP_SLEEP is reported after INDEX_ERROR is logged.
                Return STARTUP.STARTUP_SLEEP
            End Try
        End Get
        Set(ByVal value As STARTUP)
            ' If the device reports IsStartupAvailable as False, the assignment is ignored
            ' silently.
            Try
                ' Example: a device has IsStartupAvailable True and Startup at STARTUP_SLEEP.
                ' Assigning STARTUP_WAKE reaches SetFPStartup, while assigning STARTUP_SLEEP
                ' returns without a call.
                If DirectCast(devices(deviceIndex), Device).IsStartupAvailable = False OrElse DirectCast(devices(deviceIndex), Device).Startup = value Then
                    Return
                End If
                SetFPStartup(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "旧FP7対応可否"

    Public ReadOnly Property IsOldAvailable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' FPOld's setter is gated by this flag, so while it is False, FPOld can be read
                ' but not changed.
                Return DirectCast(devices(deviceIndex), Device).IsOldAvailable
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
    End Property
#End Region

#Region "旧FP7対応可否"

    Public Property FPOld(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' A failed lookup gives False, the same as a device whose Old is False.
                Return DirectCast(devices(deviceIndex), Device).Old
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
        Set(ByVal value As Boolean)
            ' If the device reports IsOldAvailable as False, the assignment is ignored silently,
            ' even when the value differs from Old.
            Try
                If DirectCast(devices(deviceIndex), Device).IsOldAvailable = False OrElse DirectCast(devices(deviceIndex), Device).Old = value Then
                    Return
                End If
                SetFPOld(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "計算モード:FP/感度係数/電荷感度"

    Public Property FPCalcMode(ByVal deviceIndex As Integer) As CALC_MODE
        Get
            Try
                Return DirectCast(devices(deviceIndex), Device).CalcMode
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                ' When the lookup fails, CALC_MODE.FP is reported after INDEX_ERROR is logged.
                Return CALC_MODE.FP
            End Try
        End Get
        Set(ByVal value As CALC_MODE)
            ' The mode changes only on devices that report IsCalcModeAvailable. On other devices
            ' the assignment is dropped silently.
            Try
                ' CALC_MODE has three values: FP, IN8_OUT6 and SELROZO_CLUTCH. Once
                ' IsCalcModeAvailable is True, a change to any of them is forwarded to
                ' SetFPCalcMode.
                If DirectCast(devices(deviceIndex), Device).IsCalcModeAvailable = False OrElse DirectCast(devices(deviceIndex), Device).CalcMode = value Then
                    Return
                End If
                SetFPCalcMode(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "計算モード変更可否"

    Public ReadOnly Property IsCalcModeAvailable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' This is the same flag that gates the FPCalcMode setter. A failed lookup reports
                ' it as False.
                Return DirectCast(devices(deviceIndex), Device).IsCalcModeAvailable
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
    End Property
#End Region

#Region "12chまで設定可能な機種のIF変更"

    Public ReadOnly Property Is12chInAvailable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' This is a capability flag only, and it cannot be assigned through this property.
                Return DirectCast(devices(deviceIndex), Device).Is12chInAvailable
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
    End Property
#End Region

#Region "12chまで設定可能な機種のIF変更"

    Public Property Is12chInEnable(ByVal deviceIndex As Integer) As Boolean
        Get
            Try
                ' The getter reads Is12chIn, the state that SetFP12chEnable is asked to change.
                Return DirectCast(devices(deviceIndex), Device).Is12chIn
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return False
            End Try
        End Get
        Set(ByVal value As Boolean)
            ' This setter does not check Is12chInAvailable. Any change is passed to
            ' SetFP12chEnable.
            Try
                If DirectCast(devices(deviceIndex), Device).Is12chIn = value Then
                    Return
                End If
                SetFP12chEnable(DirectCast(devices(deviceIndex), Device), value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "実測値3x3_1"

    ''' <summary>
    ''' This is a separate measured-value table from FPItf, addressed the same way by range and pos,
    ''' and written through SetFPItf_3x3_1.
    ''' </summary>
    Public Property FPItf_3x3_1(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Try
                ' This uses the same range and pos addressing as FPItf but reads Itf_3x3_1 instead
                ' of Itf.
                Return DirectCast(devices(deviceIndex), Device).Itf_3x3_1(range, pos)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
        Set(ByVal value As Single)
            Try
                ' Unchanged values, compared exactly as Single, skip SetFPItf_3x3_1.
                If DirectCast(devices(deviceIndex), Device).Itf_3x3_1(range, pos) = value Then
                    Return
                End If
                SetFPItf_3x3_1(DirectCast(devices(deviceIndex), Device), range, pos, value)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
            End Try
        End Set
    End Property
#End Region

#Region "実測値3x3_2"

    ''' <summary>
    ''' This table is read-only here. No setter in this class writes to it.
    ''' </summary>
    Public ReadOnly Property FPItf_3x3_2(ByVal deviceIndex As Integer, ByVal range As RNG, ByVal pos As Integer) As Single
        Get
            Try
                ' As in FPItf_3x3_1, a failed lookup records INDEX_ERROR and returns -1.
                Return DirectCast(devices(deviceIndex), Device).Itf_3x3_2(range, pos)
            Catch ex As Exception
                AddSystemError(FP.ERR.INDEX_ERROR)
                Return -1
            End Try
        End Get
    End Property
#End Region

End Class
