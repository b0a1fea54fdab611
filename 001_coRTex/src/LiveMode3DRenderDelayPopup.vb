' Keeps the live 3D render delay (an on/off flag and a frame count) in step between this popup's
' controls, the native main display and the saved configuration. Changing either control pushes
' its value straight to the native side. ReadExtras sends loaded values to the native side, and
' WriteExtras saves whatever the native side currently holds. RefreshForLoadOrPop copies native
' state back into the controls.
Partial Class LiveMode3DRenderDelayPopup

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub m_FrameDelay_ValueChanged(sender As System.Object, e As System.EventArgs) Handles m_FrameDelay.ValueChanged
        EVaRT_dll_Declarations.MainDisplay_SetCamTrakDelayFrames(CType(m_FrameDelay.Value, Integer))
    End Sub

    Private Sub m_cbFrameDelayEnabled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles m_cbFrameDelayEnabled.CheckedChanged
        EVaRT_dll_Declarations.MainDisplay_SetCamTrakDelayEnabled(m_cbFrameDelayEnabled.Checked)
    End Sub

    Protected Overrides Sub ReadExtras(reader As ConfigFileReader)
        Dim _bEnabled As Boolean
        Dim _nFrameDelay As Integer

        'Read in any values previously saved from last session.
        MyBase.ReadExtras(reader)
        ' Both values sit in their own group, which must be exited before the base or other
        ' readers continue. False and 0 apply when a key is absent.
        reader.EnterGroup("Live3DRenderDelay")

        _bEnabled = reader.ReadValue("Enabled", False)
        _nFrameDelay = reader.ReadValue("NumFrames", 0)

        reader.ExitGroup()

        ' Loaded values go only to the native side; the controls pick them up later in
        ' RefreshForLoadOrPop.
        EVaRT_dll_Declarations.MainDisplay_SetCamTrakDelayFrames(_nFrameDelay)
        EVaRT_dll_Declarations.MainDisplay_SetCamTrakDelayEnabled(_bEnabled)

    End Sub


    Protected Overrides Sub WriteExtras(writer As ConfigFileWriter)
        Dim _bEnabled As Boolean
        Dim _nFrameDelay As Integer

        MyBase.WriteExtras(writer)

        writer.BeginGroup("Live3DRenderDelay")

        ' Saved values come from the native side rather than the controls, so the active setting
        ' is what gets written.
        _bEnabled = EVaRT_dll_Declarations.MainDisplay_GetCamTrakDelayEnabled()
        writer.WriteValue("Enabled", _bEnabled)
        _nFrameDelay = EVaRT_dll_Declarations.MainDisplay_GetCamTrakDelayFrames()
        writer.WriteValue("NumFrames", _nFrameDelay)
        writer.EndGroup()

    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()

        ' Setting these controls raises their change handlers, which write the same values back to
        ' the native side.
        m_FrameDelay.Value = EVaRT_dll_Declarations.MainDisplay_GetCamTrakDelayFrames()
        m_cbFrameDelayEnabled.Checked = EVaRT_dll_Declarations.MainDisplay_GetCamTrakDelayEnabled()

    End Sub

End Class
