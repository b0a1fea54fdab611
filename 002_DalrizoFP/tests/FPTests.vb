''' <summary>
''' FP over FT over the FTD2XX_NET stand-in's simulated controller (two plates, serials 101 and 102).
''' One class, so the tests run one at a time against the one controller.
''' </summary>
Public Class FPTests

    ''' <summary>
    ''' Polls the condition every 20 ms until it returns True, or returns False once more than the
    ''' timeout (milliseconds, 30 s by default) has passed. It does not throw, so each caller
    ''' decides whether to assert. The condition is tested before any sleep, so a condition that is
    ''' already true returns at once.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal timeout As Integer = 30000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do Until condition()
            ' The timeout is only tested after the condition has failed. The condition therefore
            ' gets one more check before a late return, and a timeout of 0 still allows the first
            ' check.
            If sw.ElapsedMilliseconds > timeout Then Return False
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Runs the job on a new FP, with the stand-in's controller plugged in or not, and ends as the
    ' host does: the loop thread is a foreground thread.
    Private Shared Sub Run(ByVal controllerPresent As Boolean, ByVal job As Action(Of FP))
        ' Setting the variable to Nothing removes it from the process environment, so a test
        ' without a controller does not see the value left by the test before it. It is set before
        ' the FP is constructed.
        Environment.SetEnvironmentVariable("FTD2XX_STANDIN_CONTROLLER", If(controllerPresent, "1", Nothing))
        Dim driver As New FP
        Try
            ' Failed assertions throw out of the job, but the Finally block still stops the loop
            ' and disconnects. Otherwise the foreground loop thread would keep running into the
            ' next test and keep the process alive.
            job(driver)
        Finally
            driver.StopLoop()
            driver.Disconnect()
        End Try
    End Sub

    ' Connects and waits for the search to end; the search reads everything, so IDLE means found.
    Private Shared Function Connected(ByVal driver As FP) As Boolean
        ' A True result from Connect only starts the search; the controller and plate data are
        ' read afterwards, which is why the status is polled next.
        If Not driver.Connect() Then Return False
        ' The WaitFor result is ignored on purpose. If the search outlasts 30 s, the status is
        ' still SEARCH, the comparison below gives False, and the caller's Assert.True fails
        ' there.
        WaitFor(Function() driver.SystemStatus <> FP.SYSTEM_STATUS.SEARCH)
        Return driver.SystemStatus = FP.SYSTEM_STATUS.IDLE
    End Function

    ' Disconnects while the loop runs. Its next idle poll finds the link closed, records
    ' REPLY_TIMEOUT and reports STATUS_ERROR, which would overwrite a Connect made before it: the
    ' tests connect again only once that is reported.
    Private Shared Sub Disconnected(ByVal driver As FP)
        driver.Disconnect()
        Assert.True(WaitFor(Function() driver.SystemStatus = FP.SYSTEM_STATUS.STATUS_ERROR))
        ' Reading SystemError takes one recorded error off, as the drain loop in
        ' PlateSetters_WithABadIndex_RecordIndexError relies on. This read therefore also clears
        ' the REPLY_TIMEOUT, so tests that reconnect can still expect SystemErrorCount to be 0.
        Assert.Equal(FP.ERR.REPLY_TIMEOUT, driver.SystemError)
    End Sub

    <Fact>
    Public Sub Connect_ReadsControllerAndPlates()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      Assert.Equal(2, driver.Count)
                      Assert.Equal(7001, driver.RemoteSerial)
                      Assert.Equal("3.3.0", driver.RemoteVersion)
                      ' The default indexed property maps a plate index to its serial: index 0
                      ' gives 101 and index 1 gives 102.
                      Assert.Equal(101, driver(0))
                      Assert.Equal(102, driver(1))
                      Assert.Equal("Ver.2.0.0", driver.FPVersion(1))
                      Assert.False(String.IsNullOrEmpty(driver.FPType(0)))
                      Assert.False(String.IsNullOrEmpty(driver.DeviceDriverVersion))
                      ' A count of 0 shows that the search recorded no error, even though it read
                      ' every controller and plate value.
                      Assert.Equal(0, driver.SystemErrorCount)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ModeFrequencyAndRange_AreSetOnTheController()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      driver.MeasureMode = FP.MEASURE_MODE.MEASURE_MODE_8CH
                      driver.Freq = FP.SPS.SPS_500
                      driver.Range = FP.RNG.RANGE_3
                      ' Each getter reads back the value its setter just wrote while the driver is
                      ' IDLE.
                      Assert.Equal(FP.MEASURE_MODE.MEASURE_MODE_8CH, driver.MeasureMode)
                      Assert.Equal(FP.SPS.SPS_500, driver.Freq)
                      Assert.Equal(FP.RNG.RANGE_3, driver.Range)
                      ' 240 Hz needs every plate at firmware 4.1.0; plate 102 is 2.0.0, so the rate stays.
                      driver.Freq = FP.SPS.SPS_240
                      ' The refused change must leave the earlier rate in place rather than a
                      ' partial value.
                      Assert.Equal(FP.SPS.SPS_500, driver.Freq)
                      ' Matome is read after the refused change, and the test expects 100 with the
                      ' rate left at SPS_500.
                      Assert.Equal(100, driver.Matome)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Zero_TaresAndReturnsToIdle()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      Assert.True(driver.Zero())
                      ' The status is ZERO as soon as Zero returns, so the state change happens
                      ' inside the call; the loop later brings the status back to IDLE.
                      Assert.Equal(FP.SYSTEM_STATUS.ZERO, driver.SystemStatus)
                      Assert.True(WaitFor(Function() driver.SystemStatus = FP.SYSTEM_STATUS.IDLE))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Measure_StartReadStop()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      driver.Freq = FP.SPS.SPS_10K
                      driver.MeasureMode = FP.MEASURE_MODE.MEASURE_MODE_INT
                      Assert.True(driver.Start())
                      ' The test waits for at least three blocks, so one read still leaves data
                      ' behind while measurement goes on.
                      Assert.True(WaitFor(Function() driver.DataCount >= 3))
                      ' VB gives an array its upper bound, hence the −1. The length is 12 bytes
                      ' for each plate and each Matome sample: with 2 plates and a Matome of 100
                      ' it would be 12 × 2 × 100 = 2400 bytes.
                      Dim block(12 * driver.Count * driver.Matome - 1) As Byte
                      Dim before As Integer = driver.DataCount
                      Assert.True(driver.GetData(block))
                      ' GetData removes one block while the loop may add more, so the count can
                      ' only be bounded from below by before − 1.
                      Assert.True(driver.DataCount >= before - 1)
                      driver.StopMeasure()
                      Assert.True(WaitFor(Function() driver.SystemStatus = FP.SYSTEM_STATUS.IDLE))
                      Assert.Equal(0, driver.SystemErrorCount)
                      ' Blocks queued before the stop stay readable after the return to IDLE, and
                      ' this loop drains them.
                      Do While driver.DataCount > 0
                          Assert.True(driver.GetData(block))
                      Loop
                      ' Once the queue is empty, GetData returns False and records NO_DATA instead
                      ' of filling the buffer.
                      Assert.False(driver.GetData(block))
                      Assert.Equal(FP.ERR.NO_DATA, driver.SystemError)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Calibration_WritesAndReadsBack()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      driver.FPGain(1, FP.RNG.RANGE_2, FP.AMP_STAGE.STAGE2, FP.CH_IN.Z3) = 7
                      driver.FPDACOffset(1, FP.CH_OUT.Fy) = 1234
                      driver.FPDACGain(1, FP.CH_OUT.Mx) = 40000
                      driver.FPItf(1, FP.RNG.RANGE_3, 10) = 0.25
                      driver.FPTrigLevel(1, FP.CH_OUT.Fz) = 42.5
                      driver.FPA(1) = 1.5
                      driver.FPB(1) = -2.25
                      driver.FPAz0(1) = 0.75
                      Assert.Equal(7, driver.FPGain(1, FP.RNG.RANGE_2, FP.AMP_STAGE.STAGE2, FP.CH_IN.Z3))
                      ' The test expects the driver's Range to read RANGE_2 after a gain is
                      ' written for RANGE_2.
                      Assert.Equal(FP.RNG.RANGE_2, driver.Range)
                      Assert.Equal(1234, driver.FPDACOffset(1, FP.CH_OUT.Fy))
                      Assert.Equal(40000, driver.FPDACGain(1, FP.CH_OUT.Mx))
                      ' The expected values 0.25, 42.5, 1.5, −2.25 and 0.75 are exact in binary
                      ' floating point, so Assert.Equal compares them exactly with no tolerance.
                      Assert.Equal(0.25F, driver.FPItf(1, FP.RNG.RANGE_3, 10))
                      Assert.Equal(42.5F, driver.FPTrigLevel(1, FP.CH_OUT.Fz))
                      Assert.Equal(1.5F, driver.FPA(1))
                      Assert.Equal(-2.25F, driver.FPB(1))
                      Assert.Equal(0.75F, driver.FPAz0(1))
                      ' The three Rec reads are expected to be True for plate 1 after the writes
                      ' above.
                      Assert.True(driver.FPGainRec(1))
                      Assert.True(driver.FPDACRec(1))
                      Assert.True(driver.FPItfRec(1))
                      Assert.Equal(0, driver.SystemErrorCount)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Az0EnableAndOutLimit_AreKeptPerPlate()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      driver.IsFPAz0Enable(1) = True
                      driver.IsFPOutLimited(1) = True
                      Disconnected(driver)
                      Assert.True(Connected(driver))
                      ' Disconnect drops the plates and Connected reads them again, so these True
                      ' values come from the reread and not from state left in the driver.
                      Assert.True(driver.IsFPAz0Enable(1))
                      Assert.True(driver.IsFPOutLimited(1))
                      ' Plate 0 stays False, which shows that each setting belongs to its own
                      ' plate.
                      Assert.False(driver.IsFPAz0Enable(0))
                      Assert.False(driver.IsFPOutLimited(0))
                      ' The test resets plate 1, because every test talks to the one controller
                      ' and would otherwise start with these options set.
                      driver.IsFPAz0Enable(1) = False
                      driver.IsFPOutLimited(1) = False
                      Assert.False(driver.IsFPAz0Enable(1))
                      Assert.False(driver.IsFPOutLimited(1))
                      Assert.Equal(0, driver.SystemErrorCount)
                  End Sub)
    End Sub

    <Fact>
    Public Sub PlateSetters_WithABadIndex_RecordIndexError()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      ' There are 22 setters for each bad index: 5 is past the two plates and −1
                      ' is below zero. Two indexes give the 44 errors asserted below.
                      For Each bad As Integer In {5, -1}
                          driver.IsFPAz0Enable(bad) = True
                          driver.FPA(bad) = 2
                          driver(bad) = 103
                          driver.FPRevision(bad) = "B"
                          driver.FPType(bad) = "X"
                          driver.FPGain(bad, FP.RNG.RANGE_1, FP.AMP_STAGE.STAGE1, FP.CH_IN.Z1) = 2
                          driver.FPDACOffset(bad, FP.CH_OUT.Fx) = 2
                          driver.FPDACGain(bad, FP.CH_OUT.Fx) = 2
                          driver.FPDACZero(bad, FP.CH_OUT.Fx) = 2
                          driver.FPItf(bad, FP.RNG.RANGE_1, 0) = 2
                          driver.FPTrigLevel(bad, FP.CH_OUT.Fx) = 2
                          driver.FPFullScale(bad, FP.RNG.RANGE_1, FP.CH_OUT.Fx) = 2
                          driver.FPPrf(bad, FP.RNG.RANGE_1, FP.CH_IN.Z1) = 2
                          driver.FPNpu(bad, FP.CH_IN.Z1) = 2
                          driver.FPTimePrf(bad, FP.SPS.SPS_1K) = 2
                          driver.set_FPItf_3x3_2(bad, FP.RNG.RANGE_1, 0, 2)
                          driver.set_FPItf_3x3_3(bad, FP.RNG.RANGE_1, 0, 2)
                          driver.set_FPItf_3x3_4(bad, FP.RNG.RANGE_1, 0, 2)
                          driver.set_Is6x12Enable(bad, True)
                          driver.set_FPItf_6x12(bad, FP.RNG.RANGE_1, 0, 2)
                          driver.set_FPZeroTuning(bad, FP.RNG.RANGE_1, FP.CH_IN.Z1, 2)
                          driver.set_IsFPTrigTest(bad, True)
                      Next
                      Assert.Equal(44, driver.SystemErrorCount)
                      ' Each read removes one error, so the loop ends after 44 reads, and each one
                      ' must be INDEX_ERROR rather than some other error.
                      Do While driver.SystemErrorCount > 0
                          Assert.Equal(FP.ERR.INDEX_ERROR, driver.SystemError)
                      Loop
                      ' A good index still sets and reads back (gains, DAC offset and gain, Itf, trigger level: Calibration_WritesAndReadsBack).
                      driver.FPDACZero(1, FP.CH_OUT.Fy) = 12
                      driver.FPFullScale(1, FP.RNG.RANGE_2, FP.CH_OUT.Mz) = 2500
                      driver.FPPrf(1, FP.RNG.RANGE_1, FP.CH_IN.Z3) = 1.5
                      driver.FPNpu(1, FP.CH_IN.Z2) = 0.5
                      driver.FPTimePrf(1, FP.SPS.SPS_1K) = 3
                      Assert.Equal(12, driver.FPDACZero(1, FP.CH_OUT.Fy))
                      Assert.Equal(2500.0F, driver.FPFullScale(1, FP.RNG.RANGE_2, FP.CH_OUT.Mz))
                      Assert.Equal(1.5F, driver.FPPrf(1, FP.RNG.RANGE_1, FP.CH_IN.Z3))
                      Assert.Equal(0.5F, driver.FPNpu(1, FP.CH_IN.Z2))
                      Assert.Equal(3, driver.FPTimePrf(1, FP.SPS.SPS_1K))
                      ' A count of 0 shows that none of the good-index setters recorded an error.
                      Assert.Equal(0, driver.SystemErrorCount)
                  End Sub)
    End Sub

    <Fact>
    Public Sub PlateOptions_AreSetAndReadBack()
        ' Plate 101 (index 0) has the later firmware: 12 inputs, current output, 6x12 and zero tuning.
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      ' The serial is read back and set to 101 again before any assertion runs.
                      ' This way the shared controller keeps the serial that
                      ' Connect_ReadsControllerAndPlates expects.
                      driver(0) = 103
                      driver.FPRevision(0) = "B"
                      driver.FPType(0) = "X"
                      driver.set_FPItf_3x3_2(0, FP.RNG.RANGE_2, 4, 0.5)
                      driver.set_FPItf_3x3_3(0, FP.RNG.RANGE_2, 4, 1.5)
                      driver.set_FPItf_3x3_4(0, FP.RNG.RANGE_2, 4, 2.5)
                      driver.set_Is6x12Enable(0, True)
                      driver.set_FPItf_6x12(0, FP.RNG.RANGE_3, 71, 3.5)
                      driver.set_IsFPTrigTest(0, True)
                      ' The second call leaves the trigger test off; only the error count at the
                      ' end checks these calls.
                      driver.set_IsFPTrigTest(0, False)
                      ' The OUT_MODE_CURRENT form keeps its own offset, gain and zero, which are
                      ' read back below.
                      driver.FPDACOffset(0, FP.CH_OUT.Mz, FP.OUT_MODE.OUT_MODE_CURRENT) = 100
                      driver.FPDACGain(0, FP.CH_OUT.Mz, FP.OUT_MODE.OUT_MODE_CURRENT) = 200
                      driver.FPDACZero(0, FP.CH_OUT.Mz, FP.OUT_MODE.OUT_MODE_CURRENT) = 300
                      driver.set_FPZeroTuning(0, FP.RNG.RANGE_2, FP.CH_IN.Y1, 30)
                      Dim serial As Integer = driver(0)
                      driver(0) = 101
                      Assert.Equal(103, serial)
                      Assert.Equal("B", driver.FPRevision(0))
                      Assert.Equal("X", driver.FPType(0))
                      Assert.Equal(0.5F, driver.FPItf_3x3_2(0, FP.RNG.RANGE_2, 4))
                      Assert.Equal(1.5F, driver.get_FPItf_3x3_3(0, FP.RNG.RANGE_2, 4))
                      Assert.Equal(2.5F, driver.get_FPItf_3x3_4(0, FP.RNG.RANGE_2, 4))
                      Assert.True(driver.get_Is6x12Enable(0))
                      Assert.Equal(3.5F, driver.get_FPItf_6x12(0, FP.RNG.RANGE_3, 71))
                      Assert.Equal(100, driver.FPDACOffset(0, FP.CH_OUT.Mz, FP.OUT_MODE.OUT_MODE_CURRENT))
                      Assert.Equal(200, driver.FPDACGain(0, FP.CH_OUT.Mz, FP.OUT_MODE.OUT_MODE_CURRENT))
                      Assert.Equal(300, driver.FPDACZero(0, FP.CH_OUT.Mz, FP.OUT_MODE.OUT_MODE_CURRENT))
                      Assert.Equal(30, driver.get_FPZeroTuning(0, FP.RNG.RANGE_2, FP.CH_IN.Y1))
                      Assert.Equal(0, driver.SystemErrorCount)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Disconnect_DropsThePlatesUntilConnectedAgain()
        Run(True, Sub(driver)
                      Assert.True(Connected(driver))
                      Disconnected(driver)
                      ' The count drops to 0 after Disconnect and returns to 2 only after a new
                      ' search.
                      Assert.Equal(0, driver.Count)
                      Assert.True(Connected(driver))
                      Assert.Equal(2, driver.Count)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Connect_WithNoController_ReportsNoRemote()
        Run(False, Sub(driver)
                       ' Connect succeeds even with no controller; the failure shows up only when
                       ' the search ends with NO_RMT and SEARCH_ERROR.
                       Assert.True(driver.Connect())
                       Assert.True(WaitFor(Function() driver.SystemStatus <> FP.SYSTEM_STATUS.SEARCH))
                       Assert.Equal(FP.SYSTEM_STATUS.NO_RMT, driver.SystemStatus)
                       Assert.Equal(FP.ERR.SEARCH_ERROR, driver.SystemError)
                       Assert.Equal(0, driver.Count)
                   End Sub)
    End Sub

    <Fact>
    Public Sub Connect_StopsAMeasurementLeftRunning()
        ' The host goes away mid-measurement; the controller keeps measuring.
        Run(True, Sub(first)
                      Assert.True(Connected(first))
                      first.Freq = FP.SPS.SPS_10K
                      Assert.True(first.Start())
                      ' The Finally in Run stops the loop and disconnects without StopMeasure, so
                      ' the controller is left measuring.
                      Assert.True(WaitFor(Function() first.DataCount > 0))
                  End Sub)
        ' A new FP must still reach IDLE. Connected only returns True once the status is IDLE, so
        ' the search has to end the measurement left running.
        Run(True, Sub(driver) Assert.True(Connected(driver)))
    End Sub

    <Fact>
    Public Sub Requests_OutsideIdle_AreRefusedWithTheirError()
        Run(False, Sub(driver)
                       Dim block(0) As Byte
                       ' Without Connect the driver is not IDLE, and each request returns False
                       ' with its own error. A one-byte block is enough because GetData has no
                       ' data to copy.
                       Assert.False(driver.Start())
                       Assert.Equal(FP.ERR.START_ERROR, driver.SystemError)
                       Assert.False(driver.Zero())
                       Assert.Equal(FP.ERR.ILLEGAL_OPERATION, driver.SystemError)
                       Assert.False(driver.GetData(block))
                       Assert.Equal(FP.ERR.NO_DATA, driver.SystemError)
                   End Sub)
    End Sub

End Class
