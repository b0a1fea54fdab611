Partial Friend Class MainForm

    ''' <summary>
    ''' Shows a step of reading the settings under the splash screen's current status line.
    ''' </summary>
    Private Sub SetLoadSubStatus(ByVal status As String)
        SplashScreen.SetLoadSubStatus(status)
    End Sub

End Class
