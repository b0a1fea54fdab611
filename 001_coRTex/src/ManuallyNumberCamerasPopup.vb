' Lets the user renumber cameras by clicking them in the main display in order. Each click swaps
' the picked camera into the slot shown by the up-down counter and selects it. The camera panels
' are then refreshed and the counter advances, and the popup hides once the last number has been
' assigned.
Imports EVaRT_dll_Declarations

Friend Class ManuallyNumberCamerasPopup
    Inherits SmartForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        UpDown_CameraNumber.Maximum = Project_GetNumberOfCameras()
        Me.UpDown_CameraNumber.Value = 1
    End Sub


    Public Sub Image_MouseDown(ByVal e As MouseEventInfo)
        Dim arr(10) As Integer : arr(6) = -1 'select camera widgets only
        Dim nObjType As Integer
        nObjType = MainDisplay_PickNearestOfThese(e.X, e.Y, arr)

        Dim nSelectedCam As Integer = MainDisplay_GetSelectedIndex
        If nSelectedCam < 0 Then
            Return
        End If

        ' The counter is one-based and camera slots are zero-based, so a counter of 3 with picked
        ' camera 5 swaps slots 2 and 5. A nonzero result stops here and the counter does not
        ' advance.
        If Cameras_SwapPositions(System.Convert.ToInt32(Me.UpDown_CameraNumber.Value - 1), nSelectedCam) <> 0 Then
            Return
        End If

        Camera_SetAsSelected(System.Convert.ToInt32(Me.UpDown_CameraNumber.Value - 1))

        MainForm.ctlCamerasPanel.RefreshMe()
        MainForm.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()

        If Me.UpDown_CameraNumber.Value = Me.UpDown_CameraNumber.Maximum Then
            Me.Visible = False
        Else
            Me.UpDown_CameraNumber.Value += 1
        End If

        'If you do autoperspective here, the selected camera gets deselected!

    End Sub

End Class
