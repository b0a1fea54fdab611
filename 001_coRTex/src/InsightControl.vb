' Switches Raptor Insight focusing on and off. Insight_Enable saves every camera's brightness,
' requires a live camera source, picks an Insight-capable camera and turns focusing on.
' Insight_SetCamera zeroes every other camera's brightness, and Insight_Disable writes the saved
' values back. Insight_SetCamera relies on the cache filled by an earlier Insight_Enable.
Imports Xx = CortexTypes.CortexTypes.Converter
Module InsightControl
    Private Const INSIGHT_OFF_BRIGHT As Integer = 0
    ''' <summary>
    ''' -1 marks the camera that keeps its own brightness; ChangeBrightnessForInsight swaps it for
    ''' the cached value.
    ''' </summary>
    Private Const INSIGHT_ON_BRIGHT As Integer = -1
    Private m_BrightnessCache() As Integer

    Public Sub Insight_Enable()
        Dim iSelectedCamera As Integer
        Dim iNumberOfCameras As Integer
        Dim j As Integer
        Dim camera As Integer

        ' Returning when focusing is already on stops the cache from being overwritten with
        ' already-dimmed values.
        If Raptor_GetFocusEnable() <> 0 Then Exit Sub

        ' The snapshot is taken before the source and capability checks, so it is refreshed even
        ' when enabling then stops with a message.
        CacheBrightness()
        Dim bAutomationCapableCameraConnected As Boolean
        Dim sCameraCaps As DataTypes.sCameraCapabilities

        'start up insight
        If RawData_GetSource() <> SOURCE_E1 Then
            MsgBox("You must be connected to cameras to use Insight Focusing.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        bAutomationCapableCameraConnected = False
        iSelectedCamera = GetSelectedCamera()
        If iSelectedCamera < 0 Then iSelectedCamera = 0
        iNumberOfCameras = Project_GetNumberOfCameras()
        For j = 0 To iNumberOfCameras - 1
            ' Searches in a circle from the selected camera: with 4 cameras and camera 2 selected,
            ' the order is 2, 3, 0, 1. With no cameras, the loop is skipped and the no-cameras
            ' message follows.
            camera = (j + iSelectedCamera) Mod iNumberOfCameras
            Camera_GetCapabilities(camera, sCameraCaps)
            If (sCameraCaps.bInsight <> 0) Then
                Camera_SetAsSelected(camera)
                SetSelectedCamera(camera)
                bAutomationCapableCameraConnected = True
                Exit For
            End If
        Next


        If bAutomationCapableCameraConnected = False Then
            MsgBox("There are no Raptor Series cameras connected. Insight Focusing can not be used.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        Raptor_SetFocusEnable(1)
        Action_SetFocusingCamera()

        Return
    End Sub
    Public Sub Insight_Disable()
        ' With focusing off there is nothing to undo, so the cache is not written back.
        If Raptor_GetFocusEnable() = 0 Then Exit Sub
        RestoreBrightnessFromCache()
        Raptor_SetFocusEnable(0)
    End Sub
    Public Sub Insight_Toggle()
        If Raptor_GetFocusEnable() <> 0 Then
            Insight_Disable()
        Else
            Insight_Enable()
        End If
    End Sub
    Public Sub Insight_SetCamera()
        ChangeBrightnessForInsight()
        Raptor_SetFocusingCamera(Camera_GetCurrent())
    End Sub
    Public Sub Insight_StartFocusing()
        Raptor_StartFocusing(Camera_GetCurrent())
    End Sub

    Private Sub CacheBrightness()
        Dim iNumberOfCameras As Integer = Project_GetNumberOfCameras()

        ReDim m_BrightnessCache(0 To iNumberOfCameras - 1)

        For idx As Integer = 0 To iNumberOfCameras - 1
            m_BrightnessCache(idx) = Eagle_GetBrightness2(idx)
        Next
    End Sub

    Private Sub RestoreBrightnessFromCache()
        ' Loops over the cached length, which is the camera count when the cache was last filled.
        For idx As Integer = 0 To m_BrightnessCache.Length - 1
            Eagle_SetBrightness2(idx, m_BrightnessCache(idx))
        Next
    End Sub

    Private Sub ChangeBrightnessForInsight()
        Dim iCam As Integer = Camera_GetCurrent()
        Dim iNumberOfCameras As Integer = Project_GetNumberOfCameras()
        For idx As Integer = 0 To iNumberOfCameras - 1
            '***then disable other rasters
            Dim iBright As Integer = -1

            ' Example: 3 cameras, current camera 1, cache {50, 70, 60}. Cameras 0 and 2 get 0, and
            ' camera 1 gets 70.
            If idx = iCam Then
                iBright = INSIGHT_ON_BRIGHT
            Else
                iBright = INSIGHT_OFF_BRIGHT
            End If

            If iBright = INSIGHT_ON_BRIGHT Then
                iBright = m_BrightnessCache(idx)
            End If

            ' If a camera's cached brightness is itself -1, nothing is written for it.
            If iBright <> INSIGHT_ON_BRIGHT Then
                Eagle_SetBrightness2(idx, iBright)
            End If
        Next
    End Sub
End Module
