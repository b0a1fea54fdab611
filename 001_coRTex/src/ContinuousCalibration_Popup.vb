' Drives a popup for continuous calibration. Each handler forwards a user action to a
' ContinuousCal_ or Orion_ call and then redraws from what those calls report back. RefreshMe is
' the one read path: it pulls the marker set name, the stability flag and the camera selection and
' fills the labels and option controls. It runs on load, after camera-mode clicks and on every
' capture-changed event, including the ones the anchor buttons raise themselves. Camera-mode and
' stability changes use MouseClick handlers, so RefreshMe's own assignments to those controls do
' not send the values back.
Imports System.Text
Class ContinuousCalibration_Popup
    Inherits SmartForm


    ''' <summary>
    ''' The subscription is made after InitializeComponent, so RefreshMe can only run once the
    ''' labels and checkboxes exist.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
    End Sub

    ''' <summary>
    ''' Reuses RefreshMe, so this path and the capture-changed event fill the controls the same way.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        RefreshMe()
    End Sub

    Private m_bRefreshing As Boolean = False

    Private Sub Enabled_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enabled_CheckBox.CheckedChanged

        ' The checkbox is then set to the state the call returns, nonzero meaning active, so it
        ' shows what actually took effect rather than what was clicked.
        Dim state As Integer = ContinuousCal_SetActive(Enabled_CheckBox.Checked)
        Enabled_CheckBox.Checked = state <> 0

    End Sub

    Private Sub CreateAnchorObject_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAnchorObject_Button.Click
        ' With SelectedCameras.Checked true, registration covers only the chosen cameras. A
        ' nonzero result is treated as failure, and the stability flag is sent afterwards whether
        ' or not registration succeeded.
        Dim iReg = ContinuousCal_RegisterMarkerSet(SelectedCameras.Checked)
        If iReg Then
            MsgBox("Registration Failed")
        End If

        ContinuousCal_SetMarkersAreStable(MarkersAreStable_CB.Checked)


    End Sub


    Private Sub RefreshMe()
        m_bRefreshing = True
        ' ContinuousCal_GetMarkerSetName fills this 256-character buffer. An empty result means no
        ' marker set is loaded, and then the other controls keep their current values.
        Dim strMarkerSet As New StringBuilder(256)

        ContinuousCal_GetMarkerSetName(strMarkerSet)

        If strMarkerSet.Length = 0 Then
            MarkerSetName_Label.Text = "<Not Loaded>"
        Else
            MarkerSetName_Label.Text = strMarkerSet.ToString()
            MarkersAreStable_CB.Checked = ContinuousCal_GetMarkersAreStable()

            Dim iNumCameras = Project_GetNumberOfCameras()
            ' VB takes iNumCameras as the upper bound, so the array has iNumCameras + 1 slots. The
            ' loop reads only the first iNumCameras, one flag per camera, nonzero meaning
            ' selected.
            Dim arrCameras(iNumCameras) As Integer
            Dim selected As Integer = ContinuousCal_GetSelectedCameras(arrCameras)
            ' A zero return is shown as all cameras; otherwise the flags are listed as 1-based
            ' numbers. Example: three cameras with flags {1, 0, 1} give "Cameras: 1,3", and if no
            ' flag is set the text ends in "[Not Set]".
            If selected = 0 Then
                CameraList.Text = "ALL CAMERAS"
                AllCameras.Checked = True
            Else
                SelectedCameras.Checked = True
                Dim camString As String = "Cameras: "
                Dim numSelected As Integer = 0
                For i As Integer = 0 To iNumCameras - 1
                    If arrCameras(i) <> 0 Then
                        If numSelected = 0 Then
                            camString &= i + 1
                        Else
                            camString &= "," & i + 1
                        End If
                        numSelected += 1
                    End If
                Next
                If numSelected = 0 Then
                    camString &= "[Not Set]"
                End If
                CameraList.Text = camString
            End If

            m_bRefreshing = False

        End If
    End Sub


    Private Sub AllCameras_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AllCameras.MouseClick
        ' MouseClick fires only for user clicks, so RefreshMe setting Checked on these controls
        ' does not call back into ContinuousCal_UpdateSelectedCamerasOnly.
        ContinuousCal_UpdateSelectedCamerasOnly(0)
        RefreshMe()
    End Sub

    Private Sub SelectedCameras_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedCameras.MouseClick
        ContinuousCal_UpdateSelectedCamerasOnly(1)
        RefreshMe()

        ' Only the selected-cameras mode also tells the main marker set selector to redraw.
        MainForm.ctlMainMarkerSetSelector.UpdateMe()
    End Sub

    Private Sub MarkersAreStable_CB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MarkersAreStable_CB.MouseClick
        ' Handled on MouseClick, like the camera-mode controls, so RefreshMe assigning Checked
        ' does not resend the flag; the main marker set selector then redraws.
        ContinuousCal_SetMarkersAreStable(MarkersAreStable_CB.Checked)

        MainForm.ctlMainMarkerSetSelector.UpdateMe()
    End Sub

    Private Sub ReviewCameraCoverage_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReviewCameraCoverage_Button.Click
        ContinuousCal_CheckRegistrationCentroids()
    End Sub

    Private Sub CreateAnchor_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAnchor_Button.Click
        ' The capture-changed event raised next reaches RefreshMe through the constructor's
        ' subscription, so the marker set name shown here updates.
        Orion_QuickProp(CONTEXT_THIS, 4, "Anchor")
        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()

    End Sub

    Private Sub CreateAndRegisterAnchor_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAndRegisterAnchor_Button.Click
        Orion_QuickProp(CONTEXT_THIS, 4, "Anchor")
        ' Registers straight after the anchor is made, with the same camera scope, failure check
        ' and stability step as CreateAnchorObject_Button_Click. It then raises both change events
        ' so this popup and other listeners refresh.
        Dim iRegistration As Integer = ContinuousCal_RegisterMarkerSet(SelectedCameras.Checked)
        If iRegistration Then
            MsgBox("Registration Failed")
        End If

        ContinuousCal_SetMarkersAreStable(MarkersAreStable_CB.Checked)
        coRTex.Events.RaiseOnCaptureChanged()
        coRTex.Events.RaiseOnMainMarkerSetChanged()
    End Sub


End Class
