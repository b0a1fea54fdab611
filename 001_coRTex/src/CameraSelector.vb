''' <summary>
''' Shows a camera as a 1-based number and stores it as a 0-based CameraIndex, so entering 3 stores
''' 2 and reading 2 back shows 3. Each override runs the base class first. Any number above
''' Project_GetNumberOfCameras wraps to 1, so with 4 cameras entering 5 gives 1.
''' </summary>
Class CameraSelector
    Inherits VariableSelector

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()
        m_CameraNumberInput.Value = -1
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)
        Dim CameraIndex = m_CameraNumberInput.Value - 1
        DataVariable_SetProperty(handle, "CameraIndex", CameraIndex)
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)
        Dim CameraNumber As Object = Nothing
        If DataVariable_GetProperty(handle, "CameraIndex", CameraNumber) Then
            m_CameraNumberInput.Value = CInt(CameraNumber) + 1
        End If
    End Sub

    Private Sub m_CameraNumberInput_ValueChanged(sender As Object, e As EventArgs) Handles m_CameraNumberInput.ValueChanged
        Dim MaxCameras As Integer = Project_GetNumberOfCameras()
        If m_CameraNumberInput.Value > MaxCameras Then m_CameraNumberInput.Value = 1
    End Sub
End Class
