' Shows a titled summary of the loaded marker sets, refreshed when the capture changes, when the
' main marker set changes, and on load or pop.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Forms


Friend Class LoadedMarkerSetsOverviewPopup
    Inherits SmartForm

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
    End Sub


    Protected Overrides Sub RefreshForLoadOrPop()
        RefreshMe()
    End Sub

    Private Sub RefreshMe()
        Overview.RefreshMe()
        ' For example, the title might read "5 MarkerSets Loaded. Live (3) Post (2)".
        Text = Overview.NumMarkerSets & " MarkerSets Loaded. Live (" & Overview.NumLiveModeMarkerSets & ") Post (" & Overview.NumPostModeMarkerSets & ")"
        ' Every refresh also surfaces the popup, showing it if it is hidden.
        If (Visible) Then
            BringToFront()
        Else
            Show()
        End If
    End Sub

End Class
