''' <summary>
''' Dialog that adjusts six camera tracking calibration base offsets, three translations and three
''' rotations, with up/down buttons. A quick click sends a small step to CamTrackCal_SetBaseOffset.
''' Holding a button sends repeated big steps through a ButtonHoldTimer. After each step, the
''' current offsets are read back and shown in the labels.
''' </summary>
Class CamTrakCalAdjustmentDialog
    Inherits SmartForm

    ''' <summary>
    ''' Remembers which button was pressed. It first ticks after 500 ms, then every 200 ms, and each
    ''' tick applies a big step for that button.
    ''' </summary>
    Private Class ButtonHoldTimer
        Inherits Timer

        Private m_Trigger As Object = Nothing
        Private m_ParentForm As CamTrakCalAdjustmentDialog = Nothing

        Public Sub New(Trigger As Object, ParentForm As CamTrakCalAdjustmentDialog)
            m_Trigger = Trigger
            m_ParentForm = ParentForm
            ' The 500 ms starting interval lets MouseUp tell a click from a hold, because it is
            ' still 500 only if no tick has fired.
            Me.Interval = 500
            AddHandler Me.Tick, AddressOf TickHandler
        End Sub

        Private Sub TickHandler(Sender As Object, Args As EventArgs)
            ' Changing the interval also marks the press as a hold, so MouseUp will not add a
            ' small step on release.
            Me.Interval = 200
            m_ParentForm.DeltaValues(m_Trigger, True)
        End Sub
    End Class
    ''' <summary>
    ''' Holds at most one active timer, and is Nothing while no button is held.
    ''' </summary>
    Private m_HoldTimer As ButtonHoldTimer = Nothing

    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        RefreshValues()
    End Sub

    ''' <summary>
    ''' Each button sets just one of the six deltas and leaves the rest at 0. Translation steps are
    ''' 1 or 0.1 and rotation steps are 10 or 1. For example, btnRXDown with BigDelta True sends RX
    ''' -10 and zeros for the others.
    ''' </summary>
    Private Sub DeltaValues(Sender As Object, BigDelta As Boolean)

        Dim DeltaTX As Double = 0
        Dim DeltaTY As Double = 0
        Dim DeltaTZ As Double = 0
        Dim DeltaRX As Double = 0
        Dim DeltaRY As Double = 0
        Dim DeltaRZ As Double = 0

        If (Sender Is btnTXUp) Then DeltaTX = IIf(BigDelta, 1, 0.1)
        If (Sender Is btnTYUp) Then DeltaTY = IIf(BigDelta, 1, 0.1)
        If (Sender Is btnTZUp) Then DeltaTZ = IIf(BigDelta, 1, 0.1)
        If (Sender Is btnRXUp) Then DeltaRX = IIf(BigDelta, 10, 1)
        If (Sender Is btnRYUp) Then DeltaRY = IIf(BigDelta, 10, 1)
        If (Sender Is btnRZUp) Then DeltaRZ = IIf(BigDelta, 10, 1)

        If (Sender Is btnTXDown) Then DeltaTX = IIf(BigDelta, -1, -0.1)
        If (Sender Is btnTYDown) Then DeltaTY = IIf(BigDelta, -1, -0.1)
        If (Sender Is btnTZDown) Then DeltaTZ = IIf(BigDelta, -1, -0.1)
        If (Sender Is btnRXDown) Then DeltaRX = IIf(BigDelta, -10, -1)
        If (Sender Is btnRYDown) Then DeltaRY = IIf(BigDelta, -10, -1)
        If (Sender Is btnRZDown) Then DeltaRZ = IIf(BigDelta, -10, -1)

        EVaRT_dll_Declarations.CamTrackCal_SetBaseOffset(DeltaTX, DeltaTY, DeltaTZ, _
                                                         DeltaRX, DeltaRY, DeltaRZ)
        RefreshValues()
    End Sub

    ''' <summary>
    ''' Fills six variables from CamTrackCal_GetBaseOffset and formats them with CStr.
    ''' </summary>
    Private Sub RefreshValues()
        Dim EPTX As Double, EPTY As Double, EPTZ As Double
        Dim EPRX As Double, EPRY As Double, EPRZ As Double

        EVaRT_dll_Declarations.CamTrackCal_GetBaseOffset(EPTX, EPTY, EPTZ, _
                                                         EPRX, EPRY, EPRZ)

        lblTXValue.Text = CStr(EPTX)
        lblTYValue.Text = CStr(EPTY)
        lblTZValue.Text = CStr(EPTZ)
        lblRXValue.Text = CStr(EPRX)
        lblRYValue.Text = CStr(EPRY)
        lblRZValue.Text = CStr(EPRZ)
    End Sub

    ''' <summary>
    ''' Unlike the button-based overload, this one passes the given deltas without refreshing the
    ''' labels.
    ''' </summary>
    Private Sub DeltaValues(DeltaTX As Double, DeltaTY As Double, DeltaTZ As Double, _
                            DeltaRX As Double, DeltaRY As Double, DeltaRZ As Double)
        EVaRT_dll_Declarations.CamTrackCal_SetBaseOffset(DeltaTX, DeltaTY, DeltaTZ, _
                                                         DeltaRX, DeltaRY, DeltaRZ)
    End Sub

    Private Sub btn_MouseDown(Sender As Object, Args As System.Windows.Forms.MouseEventArgs) Handles _
                btnRZDown.MouseDown, _
                btnRYDown.MouseDown, _
                btnRXDown.MouseDown, _
                btnTZDown.MouseDown, _
                btnTYDown.MouseDown, _
                btnTXDown.MouseDown, _
                btnRZUp.MouseDown, _
                btnRYUp.MouseDown, _
                btnRXUp.MouseDown, _
                btnTZUp.MouseDown, _
                btnTYUp.MouseDown, _
                btnTXUp.MouseDown

        ' Stops any earlier timer before replacing it, so it no longer ticks.
        If (m_HoldTimer IsNot Nothing) Then m_HoldTimer.Stop()
        m_HoldTimer = New ButtonHoldTimer(Sender, Me)
        m_HoldTimer.Start()

    End Sub

    Private Sub btn_MouseUp(Sender As Object, Args As System.Windows.Forms.MouseEventArgs) Handles _
                btnRZDown.MouseUp, _
                btnRYDown.MouseUp, _
                btnRXDown.MouseUp, _
                btnTZDown.MouseUp, _
                btnTYDown.MouseUp, _
                btnTXDown.MouseUp, _
                btnRZUp.MouseUp, _
                btnRYUp.MouseUp, _
                btnRXUp.MouseUp, _
                btnTZUp.MouseUp, _
                btnTYUp.MouseUp, _
                btnTXUp.MouseUp

        If (m_HoldTimer Is Nothing) Then Exit Sub
        m_HoldTimer.Stop()
        ' A release within 500 ms applies one small step. A hold of about 1 s has already applied
        ' big steps at about 500, 700 and 900 ms, and applies nothing more here.
        If (m_HoldTimer.Interval = 500) Then
            DeltaValues(Sender, False)
        End If
        m_HoldTimer = Nothing

    End Sub

End Class
