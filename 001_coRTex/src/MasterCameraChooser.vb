''' <summary>
''' Each time the chooser becomes visible, its one-based spin control is bounded to the project's
''' camera count; SelectedCamera subtracts one, so choosing camera 1 yields index 0.
''' </summary>
Friend Class MasterCameraChooser
    Public ReadOnly Property SelectedCamera() As Integer
        Get
            Return CInt(m_udMaster.Value) - 1
        End Get
    End Property

    Private Sub MasterCameraChooser_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            m_udMaster.Minimum = 1
            m_udMaster.Maximum = EVaRT_dll_Declarations.Project_GetNumberOfCameras()
        End If
    End Sub
End Class
