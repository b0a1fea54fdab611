''' <summary>
''' Names tracks by clicking them: the marker chosen in the list is the name given, and a click
''' in the 3D view on a track (named or unnamed) exchanges that track with the chosen marker.
''' With QuickID checked, the next marker of the list is chosen after each click, so the markers
''' are named one after another.
''' </summary>
Friend Class IdentifyPopup
    Inherits SmartForm

    Public m_iRectifyAlwaysOn As Integer = 0
    Public m_iProtectRectifyMarker As Integer = 0

    Friend QuickID As New CheckBox
    Private WithEvents lstMarkers As New ListBox
    Private m_bSettingSelection As Boolean = False

    Public Sub New()
        Name = "IdentifyPopup"
        Text = "Marker ID"
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        ClientSize = New Size(220, 320)
        QuickID.Text = "Quick ID"
        QuickID.Dock = DockStyle.Top
        lstMarkers.Dock = DockStyle.Fill
        lstMarkers.IntegralHeight = False
        Controls.Add(lstMarkers)
        Controls.Add(QuickID)
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        SelectionChanged()
    End Sub

    ''' <summary>
    ''' Refills the list with the model's markers and chooses the first selected one.
    ''' </summary>
    Public Sub SelectionChanged()
        m_bSettingSelection = True
        lstMarkers.Items.Clear()
        Dim iChosen As Integer = -1
        For iMarker As Integer = 0 To Model_GetNumberOfMarkers() - 1
            Dim sb As New Text.StringBuilder(256)
            Model_GetMarkerName(iMarker, sb)
            lstMarkers.Items.Add(sb.ToString())
            If iChosen = -1 AndAlso Marker_IsSelected(iMarker) <> 0 Then iChosen = iMarker
        Next
        lstMarkers.SelectedIndex = iChosen
        m_bSettingSelection = False
    End Sub

    Private Sub lstMarkers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstMarkers.SelectedIndexChanged
        If m_bSettingSelection OrElse lstMarkers.SelectedIndex < 0 Then Exit Sub
        Marker_SetAsSelected(lstMarkers.SelectedIndex)
        MainForm.SelectionChanged()
    End Sub

    ''' <summary>
    ''' Gives the chosen marker's name to the track nearest the click. True when the click was
    ''' used.
    ''' </summary>
    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean
        Dim iMarker As Integer = lstMarkers.SelectedIndex
        If iMarker < 0 Then Return False
        Dim pickable(8) As Integer
        pickable(1) = -1    ' named markers
        pickable(7) = -1    ' unnamed markers
        Dim iType As Integer = MainDisplay_PickNearestOfThese(e.X, e.Y, pickable)
        If iType <> 1 AndAlso iType <> 7 Then Return False
        Dim iTrack As Integer = MainDisplay_GetSelectedIndex()
        ' -1 flags a named marker, 0 an unnamed one, as PPT_Exchange passes them.
        Post_ExchangeMarkers(iMarker, -1, iTrack, If(iType = 1, -1, 0))
        If QuickID.Checked AndAlso iMarker + 1 < lstMarkers.Items.Count Then
            lstMarkers.SelectedIndex = iMarker + 1
        End If
        PPT_UpdateDisplays()
        Return True
    End Function
End Class
