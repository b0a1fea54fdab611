Partial Class StartCamTrak

    ' The first and last stages of the start-up, as StartLiveStream runs them.

    Private Sub SaveSystemCal()
        Dim setupFile As New System.Text.StringBuilder(MAX_PATH)
        ' A positive return means a setup file is loaded; it is then saved as the system setup.
        If EVaRT_dll_Declarations.Orion_GetLoadedSetupFileName(setupFile) > 0 Then
            Dim setupFileNoPath As New System.Text.StringBuilder(260)
            EVaRT_dll_Declarations.Filename_GetName(setupFile.ToString(), setupFileNoPath)
            StartAnimation("Saving " & setupFileNoPath.ToString() & " as the System Setup...")
            Sleep(2000)
            StopAnimation()
            Me.Invoke(New MyDelegate(AddressOf MainForm.SaveSystemSetup))
            EVaRT_dll_Declarations.Orion_ClearLoadedSetupFileName()
            Me.Invoke(New MyDelegate(AddressOf MainForm.RefreshCaption))
        End If

        m_iStage = Stages.CheckSettings
        Me.Invoke(New MethodInvoker(AddressOf DoNext))
    End Sub

    Private Sub StartCameras()
        StartAnimation("Starting Cameras...")
        Me.Invoke(New MyDelegate(AddressOf MainForm.ctlLiveModeDashBoard.Play_Start))
        StopAnimation()

        ' The stage is now past StartCameras, so this DoNext closes the dialog.
        Me.Invoke(New MethodInvoker(AddressOf DoNext))
    End Sub

End Class
