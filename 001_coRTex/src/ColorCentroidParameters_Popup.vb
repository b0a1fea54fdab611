''' <summary>
''' Lets the user edit six color thresholds and a white-pixel flag held by the native camera
''' tracking calibration. RefreshMe loads the values from the DLL into the text boxes and checkbox
''' each time the popup becomes visible. Each edit pushes the whole six-value array and the flag
''' back through CamTrackCal_SetThresholds. Text that will not parse as a number is replaced with
''' the value the DLL reports.
''' </summary>
Friend Class ColorCentroidParameters_Popup
    Inherits SmartForm

    ''' <summary>
    ''' Six slots, indices 0 to 5, filled and sent as one block; RefreshMe maps them in order to min
    ''' hue, max hue, min saturation, max saturation, min value and min white RGB.
    ''' </summary>
    Private m_Thresholds(5) As Single
    ''' <summary>
    ''' Zero means off, any other value means on; checking the box stores CInt(True), which is -1.
    ''' </summary>
    Private m_bIncludeWhitePixels As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub RefreshMe()
        ' Overwrites the local cache with the DLL's current values, so the handlers below always
        ' send a complete and current array.
        EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        MinHue_TB.SetText(CStr(m_Thresholds(0)))
        MaxHue_TB.SetText(CStr(m_Thresholds(1)))
        MinSaturation_TB.SetText(CStr(m_Thresholds(2)))
        MaxSaturation_TB.SetText(CStr(m_Thresholds(3)))
        MinValue_TB.SetText(CStr(m_Thresholds(4)))
        IncludeWhitePixels_CB.Checked = (m_bIncludeWhitePixels <> 0)
        MinWhiteRGB_TB.SetText(CStr(m_Thresholds(5)))
    End Sub

    ''' <summary>
    ''' Every text handler follows the same pattern: parse only its own slot, then send all six
    ''' values with the flag. For example, an empty box makes CSng("") throw, so the catch path runs
    ''' instead.
    ''' </summary>
    Private Sub MinHue_TB_TextChanged(sender As Object, e As EventArgs) Handles MinHue_TB.TextChanged
        Try
            m_Thresholds(0) = CSng(MinHue_TB.Text)
            EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        Catch ex As Exception
            ' Reloads the whole array from the DLL, dropping the value that failed to parse, then
            ' puts the stored number back in the box.
            EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, Nothing)
            MinHue_TB.Text = CStr(m_Thresholds(0))
        End Try
    End Sub

    Private Sub MaxHue_TB_TextChanged(sender As Object, e As EventArgs) Handles MaxHue_TB.TextChanged
        Try
            m_Thresholds(1) = CSng(MaxHue_TB.Text)
            EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        Catch ex As Exception
            EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, Nothing)
            MaxHue_TB.Text = CStr(m_Thresholds(1))
        End Try
    End Sub

    Private Sub MinSaturation_TB_TextChanged(sender As Object, e As EventArgs) Handles MinSaturation_TB.TextChanged
        Try
            m_Thresholds(2) = CSng(MinSaturation_TB.Text)
            EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        Catch ex As Exception
            EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, Nothing)
            MinSaturation_TB.Text = CStr(m_Thresholds(2))
        End Try
    End Sub

    Private Sub MaxSaturation_TB_TextChanged(sender As Object, e As EventArgs) Handles MaxSaturation_TB.TextChanged
        Try
            m_Thresholds(3) = CSng(MaxSaturation_TB.Text)
            EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        Catch ex As Exception
            EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, Nothing)
            MaxSaturation_TB.Text = CStr(m_Thresholds(3))
        End Try
    End Sub

    Private Sub MinValue_TB_TextChanged(sender As Object, e As EventArgs) Handles MinValue_TB.TextChanged
        Try
            m_Thresholds(4) = CSng(MinValue_TB.Text)
            EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        Catch ex As Exception
            EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, Nothing)
            MinValue_TB.Text = CStr(m_Thresholds(4))
        End Try
    End Sub

    Private Sub MinWhiteRGB_TB_TextChanged(sender As Object, e As EventArgs) Handles MinWhiteRGB_TB.TextChanged
        Try
            m_Thresholds(5) = CSng(MinWhiteRGB_TB.Text)
            EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
        Catch ex As Exception
            EVaRT_dll_Declarations.CamTrackCal_GetThresholds(m_Thresholds, Nothing)
            MinWhiteRGB_TB.Text = CStr(m_Thresholds(5))
        End Try
    End Sub

    Private Sub IncludeWhitePixels_CB_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeWhitePixels_CB.CheckedChanged
        ' The flag changes alone; the cached thresholds are sent again unchanged.
        m_bIncludeWhitePixels = CInt(IncludeWhitePixels_CB.Checked)
        EVaRT_dll_Declarations.CamTrackCal_SetThresholds(m_Thresholds, m_bIncludeWhitePixels)
    End Sub

    Private Sub ColorCentroidParameters_Popup_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Reloads on show only, so values changed elsewhere while the popup was hidden appear the
        ' next time it opens.
        If Visible Then RefreshMe()
    End Sub
End Class
