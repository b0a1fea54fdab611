Public Class LiveModeToolStrip

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitToolStrip(Me.ButtonToolStrip, "LiveToolStripSettings", LIVEMODE, AddressOf ShowSettings, False)

    End Sub

    ''' <summary>
    ''' Settings callback for the live-mode strip; it opens the settings popup on the system tab.
    ''' </summary>
    Private Sub ShowSettings()
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.SYSTEM, SettingsPopup.TabID.LAST_SHOWN)
    End Sub
End Class
