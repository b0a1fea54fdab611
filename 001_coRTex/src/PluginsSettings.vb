' Builds the plugin settings panel. For each panel plugin that m_PluginManager reports, it adds a
' name label plus Live and Post Process check boxes. Those check boxes write their state back to
' the manager and make MainForm rebuild its tabs. One shared instance is created with the class,
' and RefreshMe rebuilds every row each time it is called. Option Compare Text makes the string
' comparisons here ignore letter case.
Option Compare Text

Friend Class PluginsSettings
    Private Shared m_Me As PluginsSettings = New PluginsSettings

    Public Shared Function GetRef() As PluginsSettings
        Return m_Me
    End Function

    Private Sub New()
        InitializeComponent()
    End Sub

    Public Shared Sub RefreshMe()
        ' The controls are copied out and the collection is cleared before disposal, so disposing
        ' them does not change the collection being looped over.
        Dim oldControls(m_Me.PluginsGB.Controls.Count - 1) As Control
        m_Me.PluginsGB.Controls.CopyTo(oldControls, 0)
        m_Me.PluginsGB.Controls.Clear()
        For Each oldControl As Control In oldControls
            oldControl.Dispose()
        Next
        Dim X As Integer = 15         'X drawing coordinate
        Dim Y As Integer = 20         'Y drawing coordinate

        Dim Panels As ArrayList = m_PluginManager.GetPanelPlugins()

        Dim tabLabels(Panels.Count - 1) As Label
        Dim maxWidth As Integer = 0

        For i As Integer = 0 To Panels.Count - 1
            Dim tab As cPlugin = Panels(i)
            tabLabels(i) = New Label

            ' Replaces the plugin's name with the localized tab text, so the label shows that
            ' text; because of Option Compare Text, this matches in any letter case.
            If tab.Name = "AssistantPanel" Then tab.Name = My.Resources.strAssistantPanelTab
            tabLabels(i).Text = tab.Name
            tabLabels(i).Location = New Point(X, Y)
            m_Me.PluginsGB.Controls.Add(tabLabels(i))
            Y += tabLabels(i).Height
            ' maxWidth sets the check box column as the right edge of the widest label plus 10;
            ' for example, a label at X 15 that is 100 wide gives 125.
            Dim thisWidth As Integer = tabLabels(i).Left + tabLabels(i).Width + 10
            maxWidth = IIf(thisWidth > maxWidth, thisWidth, maxWidth)
        Next

        For i As Integer = 0 To Panels.Count - 1
            Y = tabLabels(i).Top - 4
            X = maxWidth
            Dim currentPanel As String = (CType(Panels(i), cPlugin)).Name

            Dim liveCheckBox As New CheckBox
            liveCheckBox.Text = My.Resources.strLiveMode
            liveCheckBox.Location = New Point(X, Y)
            ' The Tag carries the plugin name, so the shared click handlers know which plugin to
            ' update.
            liveCheckBox.Tag = currentPanel
            liveCheckBox.Checked = m_PluginManager.GetPluginEnabledForLive(currentPanel)
            X += liveCheckBox.Width + 10

            Dim postCheckBox As New CheckBox
            postCheckBox.Text = My.Resources.strPostProcess
            postCheckBox.Location = New Point(X, Y)
            postCheckBox.Tag = currentPanel
            postCheckBox.Checked = m_PluginManager.GetPluginEnabledForPost(currentPanel)

            AddHandler liveCheckBox.Click, AddressOf TabCBLive_Click
            AddHandler postCheckBox.Click, AddressOf TabCBPost_Click
            m_Me.PluginsGB.Controls.Add(liveCheckBox)
            m_Me.PluginsGB.Controls.Add(postCheckBox)
            Y += tabLabels(i).Height + 3
        Next
        m_Me.PluginsGB.Height = Y + 3
    End Sub

    Private Shared Sub TabCBLive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CB As CheckBox = CType(sender, CheckBox)
        m_PluginManager.SetPluginEnabledForLive(CB.Tag, CB.Checked)
        MainForm.UpdateLiveTabs()
    End Sub

    Private Shared Sub TabCBPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CB As CheckBox = CType(sender, CheckBox)
        m_PluginManager.SetPluginEnabledForPost(CB.Tag, CB.Checked)
        MainForm.UpdatePostTabs()
    End Sub
End Class
