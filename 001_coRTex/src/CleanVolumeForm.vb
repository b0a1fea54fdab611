Partial Friend Class CleanVolumeForm
    Inherits coRTex.SmartForm

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Runs on each load or pop, so the cleaning page is rebuilt before showing.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        CalWiz_Clean1.RefreshMe(0)
        CalWiz_Clean1.RefreshData()

        CalWiz_Clean1.RefreshText(g_iRunningState)
    End Sub
End Class
